' Runs the program's main MDI window. On load it fixes number and date formatting for the UI
' thread, reads currency and entity settings into shared globals, and writes the installed version
' and install path to the version table. On show it fills the status bar. Menu handlers open the
' other screens either as MDI children of this window or as modal dialogs; some first check a
' permission or set a global flag that selects what the dialog produces. Closing asks for
' confirmation, then closes the shared connection Cn and the login form.
Imports Microsoft.Win32
Imports System.Threading
Imports System.Globalization


Public Class mdinomina

    ''' <summary>
    ''' Briefly holds the install path while Actualizalugarinstalacion runs. Actualizar_Version then
    ''' overwrites it with the "Major.Minor.Build" string that Shown puts on the status bar.
    ''' </summary>
    Dim m_strVersion As String


    ''' <summary>
    ''' FormClosed runs only when FormClosing did not cancel. Resume Next lets the login form still
    ''' close if closing Cn raises an error.
    ''' </summary>
    Private Sub mdinomina_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        Cn.Close()
        frmInicioSesion2.Close()
    End Sub
    ''' <summary>
    ''' Called from Load right after ts is pointed at tsBarra, so the toolbar starts hidden.
    ''' </summary>
    Private Sub VisibleMenu()
        tsBarra.Visible = False
    End Sub
    ''' <summary>
    ''' Inserts or updates the single version row for program id 17. The row count of the lookup
    ''' decides whether to insert or update, so repeated runs keep one row and only refresh
    ''' ver_instalada.
    ''' </summary>
    Private Sub Actualizar_Version()
        ' Revision is left out. For example, Major 2, Minor 3, Build 14 gives "2.3.14".
        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        'Se actualiza el registro en la versión
        On Error GoTo L0
        Dim L_dtbVersion As DataTable = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 17 & "'", g_strConexion)

        If L_dtbVersion.Rows.Count = 0 Then
            ' The transaction is kept in the global g_Tran so the code at L0 can roll it back if
            ' f_intSQL or Commit fails.
            g_Tran = Cn.BeginTransaction
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) VALUES('" & 17 & "','Nómina','" & m_strVersion & "')", Cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = Cn.BeginTransaction
            f_intSQL("UPDATE version SET ver_instalada ='" & m_strVersion & "' WHERE ide_programa ='" & 17 & "'", Cn, g_Tran)
            g_Tran.Commit()
        End If
' Reached both after a normal commit and after any error in the block. Only when f_blnError
' reports an error is the transaction undone.
L0:
        Dim L_strError As String = ""
        If f_blnError(L_strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    Private Sub mdinomina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Sets the culture for the current thread only. Separators are forced, so 1234567.5
        ' formats as "1.234.567,5" and dates as dd/MM/yyyy, whatever the machine settings are.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        ' With these settings, 2:05 in the afternoon shows as "02:05 PM" as a short time.
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "hh:mm tt"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.AMDesignator = "AM"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.PMDesignator = "PM"
        ' Gives the global ts a reference to this form's toolbar before VisibleMenu hides it.
        ts = tsBarra

        VisibleMenu()

        ' A missing or broken image resource must not stop the load. GoTo 0 restores normal error
        ' raising for the steps below.
        On Error Resume Next
        tsmSalir.Image = My.Resources.Recursos.salir24
        On Error GoTo 0


        ' moneda and CargarInformacionEntidad fill the globals used later, including the status
        ' bar text in Shown. Actualizar_Version must stay after Actualizalugarinstalacion, because
        ' that method reuses m_strVersion for the path and only this last call leaves the version
        ' number in it.
        moneda()
        CargarInformacionEntidad()
        nomina.Version.eliminarArchivoVersion()
        Actualizalugarinstalacion()
        Actualizar_Version()
    End Sub
    ''' <summary>
    ''' Runs after Load, so m_strVersion already holds the version number. Items are looked up
    ''' by the names the designer gives them.
    ''' </summary>
    Private Sub mdinomina_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        With stb
            .Items.Item("Entidad").Text = g_strNombreEntidad
            .Items.Item("año").Text = "Año: " & g_intAño
            .Items.Item("usuario").Text = "Usuario: " & g_strNombreUsuario
            .Items.Item("nom_completo").Text = g_strNombreCompleto
            .Items.Item("Version").Text = "Versión " & m_strVersion
        End With
    End Sub

    Private Sub tsmRegistro_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRegistro.MouseHover
        On Error Resume Next
    End Sub
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub
    Private Sub mdinomina_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The vbQuestion + vbYesNo prompt returns vbYes or vbNo. Only No sets e.Cancel, which
        ' keeps the window open and skips FormClosed.
        Dim L_intResultado As Integer = MsgBox("Desea salir de la aplicación?", vbQuestion + vbYesNo, g_strApp)
        If L_intResultado = vbNo Then
            e.Cancel = True
        End If
    End Sub
    Private Sub mnuModificarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModificarUsuario.Click
        frmUsuarioSistemaModificar.ShowDialog()
    End Sub
    Private Sub AcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDe.Click
        frmAcercaDe.ShowDialog()
    End Sub
    ''' <summary>
    ''' Copies the first row of configuracion into globals. With no rows, the globals keep their
    ''' earlier values and f_licencia still runs with them.
    ''' </summary>
    Private Sub CargarInformacionEntidad()
        On Error GoTo L0
        Dim L_dtbConfiguracion As DataTable = f_dtDataTable("SELECT * FROM configuracion ", g_strConexion)

        If L_dtbConfiguracion.Rows.Count > 0 Then
            ' Each column is assigned directly. A DBNull value or a failed query jumps to L0,
            ' which also skips the f_licencia call.
            g_strNombreEntidad = L_dtbConfiguracion.Rows(0).Item("nom_entidad")
            g_strnit = L_dtbConfiguracion.Rows(0).Item("nit_entidad")
            g_strInformacion = L_dtbConfiguracion.Rows(0).Item("dat_entidad")
            g_strCodigoDepartamento = L_dtbConfiguracion.Rows(0).Item("codigo_departamento")
            g_strNombreDepartamento = L_dtbConfiguracion.Rows(0).Item("nom_departamento")
            g_strCodigoMunicipio = L_dtbConfiguracion.Rows(0).Item("codigo_municipio")
            g_strNombreMunicipio = L_dtbConfiguracion.Rows(0).Item("nom_municipio")
            g_strNormaniif = L_dtbConfiguracion.Rows(0).Item("norma_niif")
        End If
        f_licencia(g_strNombreEntidad, g_strnit)
L0:
        Dim L_strError As String = ""
        If f_blnError(L_strError) Then

        End If
    End Sub

    ''' <summary>
    ''' Closes each open MDI child. MdiChildren returns an array, so closing forms inside the loop
    ''' does not disturb the iteration.
    ''' </summary>
    Private Sub CerrarVentana_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CerrarVentana.Click
        Dim frmInterno As Form
        For Each frmInterno In Me.MdiChildren
            frmInterno.Close()
        Next
    End Sub


    ''' <summary>
    ''' Uses the VB default instance. Setting MdiParent keeps the form inside this window, and
    ''' Activate after Show brings an already open instance to the front instead of creating a
    ''' second one.
    ''' </summary>
    Private Sub tsmAuxilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxilio.Click
        With frmAuxilio
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmDeduccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeduccion.Click
        With frmDeduccion
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub




    Private Sub tsmPeriodo_Click(sender As Object, e As EventArgs) Handles tsmPeriodo.Click
        With frmPeriodo
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub




    Private Sub tsmGenerarNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGenerarNomina.Click
        With frmGenerarNomina
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmSalarioPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalarioPersonal.Click
        With frmSalarioTercero
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmBonificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBonificacion.Click
        With frmBonificacion
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDescuento.Click
        With frmDescuento
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmEntidadAporteSalud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEntidadAporteSalud.Click

    End Sub

    Private Sub tsmEntidadAportePension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsmAportesParafiscales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tsmLiquidacionNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLiquidacionNomina.Click
        With frmLiquidarNomina
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub


    Private Sub tsmNovedadAuxilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNovedadAuxilio.Click
        With frmNovedadAuxilio
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
    ''' <summary>
    ''' Opens as a modal dialog rather than an MDI child. The menu handler blocks until the dialog
    ''' is closed.
    ''' </summary>
    Private Sub tsmCopiarAuxilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopiarAuxilio.Click
        frmCopiarNovedadAuxilio.ShowDialog()
    End Sub
    Private Sub tsmNovedadDeduccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNovedadDeduccion.Click
        With frmNovedadDeduccion
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
    Private Sub tsmCopiarDeduccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopiarDeduccion.Click
        frmCopiarNovedadDeduccion.ShowDialog()
    End Sub
    Private Sub tmsNovedadDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmsNovedadDescuento.Click
        With frmNovedadDescuento
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
    Private Sub tsmCopiarDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopiarDescuento.Click
        frmCopiarNovedadDescuento.ShowDialog()
    End Sub
    Private Sub tsmCopiarBonificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopiarBonificacion.Click
        frmCopiarNovedadBonificacion.ShowDialog()
    End Sub
    Private Sub tsmNovedadBonificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNovedadBonificacion.Click
        With frmNovedadBonificacion
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub


    Private Sub tsmAportePatronalConcepto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAportePatronalConcepto.Click
    End Sub

    Private Sub tsmAportePatronalSalud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAportePatronalSalud.Click
        With frmAporteParafiscal
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmAportePatronalPension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAportePatronalPension.Click
        With frmAporteCesantias
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmAportePatronalRiesgos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tmsEntidadAporteRiegosProfesionales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tsmRetroactivoSueldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRetroactivoSueldo.Click
        With frmRetroactivoSueldo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmSeccionNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSeccionNomina.Click
        With frmSeccion
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmNovedadRetroactivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNovedadRetroactivo.Click
        With frmNovedaRetroactivoSueldo
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmCopiarRetroactivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCopiarRetroactivo.Click

        frmCopiarNovedadRetroactivoSueldo.ShowDialog()
    End Sub

    Private Sub tsmIncentivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIncentivo.Click
        With frmIncentivo
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmNovedadIncentivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNovedadIncentivo.Click
        With frmNovedadIncentivo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub CopiarIncentivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiarIncentivoToolStripMenuItem.Click
        frmCopiarNovedadIncentivo.ShowDialog()

    End Sub

    Private Sub pagina_Click(ByVal sender As Object, ByVal e As EventArgs)
        System.Diagnostics.Process.Start("http://www.proveedor.example")
    End Sub

    ''' <summary>
    ''' These handlers share frmGenerarDocumentoNomina and differ only in which global flag they set
    ''' before the modal dialog opens.
    ''' </summary>
    Private Sub tsmGenerarDisponibilidadPresupuestal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_blnGenerarDisponibilidad = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    Private Sub tsmGenerarRegistroPresupuestal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        g_blnGenerarRegistro = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    Private Sub tsmGenerarCausacionContable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGenerarCausacionContable.Click
        g_blnGenerarCausacion = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    Private Sub tsmGenerarDocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGenerarDocumentos.Click

        ' Opens the dialog only when f_Permiso grants select rights on the GENERAR_DOCUMENTOS key.
        ' Otherwise the click does nothing here.
        If f_Permiso("Seleccionar", Variables.GENERAR_DOCUMENTOS, g_strConexion).PermisoSelect = True Then


            frmGenerarDocumentosPatronalesParafiscales.ShowDialog()

        End If


    End Sub

    Private Sub tsmOperadorPlanillaIntegrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOperadorPlanillaIntegrada.Click
        With frmOperadorPlanillaIntegrada
            .MdiParent = Me
            .Activate()
            .Show()
        End With
    End Sub

    Private Sub tsmAporteFondoCesantias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub tsmGenerarDocumentosCesantias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGenerarDocumentosCesantias.Click

        ' g_blnGenerarCausacion is set only after the permission check passes, and before
        ' ShowDialog, so it is already set while the dialog runs.
        If f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect = True Then
            g_blnGenerarCausacion = True
            frmGenerarcesantias.ShowDialog()

        End If

    End Sub

    Private Sub Version_Click(sender As Object, e As EventArgs) Handles Version.Click

    End Sub

    Private Sub RegistrarHorasExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarHorasExtrasToolStripMenuItem.Click
        With frmNovedadhorasextras
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub HorasExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorasExtrasToolStripMenuItem.Click
        With frmhorasextras
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub



    Private Sub ConfiguracionPorcentjesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionPorcentjesToolStripMenuItem.Click
        With frmporcentaje
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub CausarPrimaDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CausarPrimaDeServiciosToolStripMenuItem.Click

        ' Checks the same GENERAR_CESANTIAS key as the cesantias handler, so one grant covers both
        ' menu entries.
        If f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect = True Then
            g_blnGenerarCausacion = True
            frmGenerarprimaservicios.ShowDialog()

        End If

    End Sub

    Private Sub PrimaDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaDeServiciosToolStripMenuItem.Click
        With frmprimaservicios
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub RegistrarPrimasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarPrimasToolStripMenuItem.Click
        With frmNovedadprimas
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    ''' <summary>
    ''' Shows the update screen as an MDI child only after the user answers Yes.
    ''' </summary>
    Private Sub BuscarActualizacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click
        Dim L_intResultado As Integer = MsgBox("Desea buscar Actualizaciones?", vbQuestion + vbYesNo, g_strApp)
        If L_intResultado = vbYes Then
            With frmActualizacion
                .MdiParent = Me
                .Show()
                .Activate()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same insert-or-update on the program 17 version row as Actualizar_Version, but it writes the
    ''' ruta column. When it inserts, the row is created without ver_instalada, and
    ''' Actualizar_Version then finds the row and fills that column.
    ''' </summary>
    Private Sub Actualizalugarinstalacion()
        ' The path is the folder "actualizacion" under the executable's startup folder.
        m_strVersion = Application.StartupPath & "\actualizacion"
        'Se actualiza el registro en la versión
        On Error GoTo L0
        Dim L_dtbVersion As DataTable = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 17 & "'", g_strConexion)

        If L_dtbVersion.Rows.Count = 0 Then
            g_Tran = Cn.BeginTransaction
            ' Doubling single quotes keeps a path such as C:\O'Neil\app inside the SQL string
            ' literal.
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ruta) VALUES('" & 17 & "','Nómina','" & Replace(m_strVersion, "'", "''") & "')", Cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = Cn.BeginTransaction
            f_intSQL("UPDATE version SET ruta ='" & Replace(m_strVersion, "'", "''") & "' WHERE ide_programa ='" & 17 & "'", Cn, g_Tran)
            g_Tran.Commit()
        End If
L0:
        Dim L_strError As String = ""
        If f_blnError(L_strError) Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub
    ''' <summary>
    ''' Reads only the first row of Moneda into the globals monedapais and monedapais1. It needs at
    ''' least one row, and with no error handler here an empty table raises an error out of Load.
    ''' </summary>
    Private Sub moneda()
        Dim L_dtbconfiguracion As DataTable = f_dtDataTable("SELECT * FROM Moneda ", g_strConexion)
        monedapais = L_dtbconfiguracion.Rows(0).Item("nom_moneda")
        monedapais1 = L_dtbconfiguracion.Rows(0).Item("nom_moneda1")
    End Sub

    Private Sub CausarVacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CausarVacacionesToolStripMenuItem.Click
        ' Sets the causation flag under the same GENERAR_CESANTIAS permission as the other
        ' causation dialogs before opening the vacation dialog.
        If f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect = True Then
            g_blnGenerarCausacion = True
            frmGenerarvacacionesNomina.ShowDialog()

        End If

    End Sub

    Private Sub VacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VacacionesToolStripMenuItem.Click
        With frmvacaciones
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub RegistroVacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroVacacionesToolStripMenuItem.Click
        With frmNovedadvacaciones
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub LuisaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The Salud, Pension and Riesgos items open the entity screens. The items with suffix 1 and
    ''' RiesgosLaborales open the matching patronal screens.
    ''' </summary>
    Private Sub SaludToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaludToolStripMenuItem.Click
        With frmEntidadAporteSalud
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub PensionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PensionToolStripMenuItem.Click
        With frmEntidadAportePension
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub RiesgosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiesgosToolStripMenuItem.Click
        With frmEntidadAporteRiegos
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub ConceptoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptoToolStripMenuItem.Click
        With frmAportePatronal
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub SaludToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaludToolStripMenuItem1.Click
        With frmAportePatronalSalud
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub PensionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PensionToolStripMenuItem1.Click
        With frmAportePatronalPension
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub RiesgosLaboralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiesgosLaboralesToolStripMenuItem.Click
        With frmAportePatronalRiegos
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
End Class
