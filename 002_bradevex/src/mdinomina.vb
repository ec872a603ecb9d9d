' Serves as the MDI main window of the payroll program, with the menu opening every other screen.
' On load it sets the thread's culture to Colombian formats, reads the entity, currency and
' licence data into shared globals, and writes the install path and the installed version into the
' version table row for program 17. On show it copies those globals into the status bar. Menu
' handlers open forms as MDI children through Show and Activate, or modally through ShowDialog,
' some only after a permission check or after setting a global flag. Closing asks for
' confirmation, then closes the shared connection cn and the login form.
Imports System.Environment

Public Class mdinomina
    ''' <summary>
    ''' Shared scratch field for two steps: Actualizalugarinstalacion leaves the install path here,
    ''' then Actualizar_Version overwrites it with the version text that mdinomina_Shown puts in the
    ''' status bar.
    ''' </summary>
    Dim m_strVersion As String

    ''' <summary>
    ''' Runs only after FormClosing has let the close go ahead. The shared connection is closed
    ''' here, so nothing may use cn after this point.
    ''' </summary>
    Private Sub mdinomina_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On Error Resume Next
        cn.Close()
        frmInicioSesion2.Close()
    End Sub

    ''' <summary>
    ''' Hides the tool strip at startup; Load stores a reference to it in ts first, so other code
    ''' can still reach the bar.
    ''' </summary>
    Private Sub VisibleMenu()
        tsBarra.Visible = False
    End Sub  'invisibilizar

    ''' <summary>
    ''' Writes the running assembly's version into the version row keyed by ide_programa 17. It
    ''' inserts the row if it is missing and updates ver_instalada if the row exists, each inside
    ''' its own transaction on cn.
    ''' </summary>
    Private Sub Actualizar_Version()
        Dim dt As DataTable

        m_strVersion = My.Application.Info.Version.Major & "." & _
          My.Application.Info.Version.Minor & "." & _
          My.Application.Info.Version.Build

        'Inserta la versión instalada en la tabla

        'On Error GoTo L0

        dt = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 17 & "'", g_strConexion)

        ' On a new database the row usually already exists by now, because
        ' Actualizalugarinstalacion runs first and inserts it with only ruta. In that case the
        ' Else branch fills ver_instalada.
        If dt.Rows.Count = 0 Then

            'Aca va todo normal                
            g_Tran = cn.BeginTransaction
            ' The insert sets only the version column; ruta stays whatever the database assigns by
            ' default.
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) VALUES('" & _
                     17 & "','Nómina','" & m_strVersion & "')", cn, g_Tran)
            g_Tran.Commit()

        Else  'Aca se modifica la versión

            ' The update touches only ver_instalada, so the ruta written by
            ' Actualizalugarinstalacion is kept.
            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE version SET ver_instalada ='" & m_strVersion & "' WHERE ide_programa ='" & 17 & "'", cn, g_Tran)
            g_Tran.Commit()

        End If

L0:
        ' If f_blnError reports an error, the shared transaction g_Tran is handed to
        ' DeshacerTransaccion.
        If f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If


    End Sub


    ''' <summary>
    ''' Startup sequence. Culture comes first so everything loaded afterwards formats with it. Then
    ''' the tool strip is saved and hidden, then currency and entity globals are read. The install
    ''' path is written before the version, and that order matters because both methods use
    ''' m_strVersion and the version must be the value left there.
    ''' </summary>
    Private Sub mdinomina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles Me.Load
        '  	        | Objetivo | Cargar el formulario del Menú        | Call VisibleMenu En la programación de la sesión

        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-CO")
        ' A CultureInfo created with New is writable, which is why its format properties can be
        ' overridden here. Only the current thread is affected.
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        ' With these separators, 1234567.5 formats as "1.234.567,5" in both plain numbers and
        ' currency.
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        ' Twelve-hour clock with AM/PM markers, so 14:05 displays as "02:05 PM".
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "hh:mm tt"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.AMDesignator = "AM"
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.PMDesignator = "PM"

        ' ts is set before VisibleMenu hides tsBarra, so the shared reference points at the real
        ' bar even while it is invisible.
        ts = tsBarra

        Me.VisibleMenu()

        'On Error Resume Next
        Me.tsmSalir.Image = My.Resources.Recursos.salir24
        'On Error GoTo 0
        moneda()
        ' Must run before Shown, which shows g_strNombreEntidad in the status bar.
        Me.CargarInformacionEntidad()
        eliminarArchivoVersion()
        ' Leaves the install path in m_strVersion, so it has to run before Actualizar_Version,
        ' which puts the version text back for Shown.
        Me.Actualizalugarinstalacion()
        Me.Actualizar_Version()
    End Sub

    ''' <summary>
    ''' Shown fires after Load has finished, so the entity name, user data and m_strVersion are
    ''' already set when they are copied into the status labels.
    ''' </summary>
    Private Sub mdinomina_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        '  	      | Observacion | Llama las variables creadas para informar la  |   |
        'labores realizadas por el usuario; además carga una plantilla predefinida | 
        Me.stb.Items.Item("Entidad").Text = g_strNombreEntidad
        ' Status items are looked up by the names the designer gives them. If a label is renamed
        ' in the designer, the lookup returns Nothing and this line throws.
        Me.stb.Items.Item("año").Text = "Año: " & g_intAño
        Me.stb.Items.Item("usuario").Text = "Usuario: " & g_strNombreUsuario
        Me.stb.Items.Item("nom_completo").Text = g_strNombreCompleto
        ' m_strVersion holds the "Major.Minor.Build" text only because Actualizar_Version ran last
        ' in Load.
        Me.stb.Items.Item("Version").Text = "Versión " & Me.m_strVersion
    End Sub

    Private Sub tsmRegistro_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRegistro.MouseHover
        '       | Observacion | Esto ejecuta el mensaje de la Barra de Estado |Impedir error haciendo click en la ventana antes de que haya un formulario abierto donde se despliegue la información
        'On Error Resume Next
    End Sub 'tsmRegistro_MouseHover

    ''' <summary>
    ''' Me.Close goes through FormClosing, so the exit menu also shows the confirmation question.
    ''' </summary>
    Private Sub tsmSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalir.Click
        '       | Objetivo    | Cerrar el Menú Principal

        Me.Close()
    End Sub 'tsmSalir_Click

    ''' <summary>
    ''' Answering No cancels the close and the application keeps running. Any other answer lets
    ''' FormClosed run, which closes the connection and the login form.
    ''' </summary>
    Private Sub mdinomina_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'EVENTO CLOSING DEL FORMULARIO
        '       | Objetivo    | Cerrar el Menú Principal
        '       | Observació  | Mensaje de finalidad del sistema

        Select Case MsgBox("Desea salir de la aplicación?", _
                           MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                           g_strApp)

            Case MsgBoxResult.No
                e.Cancel = True
        End Select
    End Sub 'mdinomina_FormClosing

    Private Sub mnuModificarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModificarUsuario.Click
        '       | Objetivo    | Abrir el formulario para actualizar datos del usuario
        '       | Observación | Llama la ventana del formulario 'Usuario del Sistema'
        '       | Tablas                 | Entrada/Salida | Frecuencia
        '       | Usuario                |  Entrada       | I
        frmUsuarioSistemaModificar.ShowDialog()

    End Sub 'mnuModificarUsuario_Click

    Private Sub AcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDe.Click
        '       | Objetivo    | Mostrar la ventana 'Acerca de'                             |
        '       | Observación | Llama la ventana del formulario 'Acerda de SYS APOLO...'   |
        frmAcercaDe.ShowDialog()

    End Sub '.AcercaDe_Click

    ''' <summary>
    ''' Copies the first row of configuracion into the entity globals. With an empty table the
    ''' globals keep their previous values, and f_licencia still runs with whatever
    ''' g_strNombreEntidad holds.
    ''' </summary>
    Private Sub CargarInformacionEntidad()
        '       | Objetivo   | Cargar la información de la Entidad de la tabla Entidad
        '       | Observación| Llama la tabla Configuracion =Nombre de la Entidad a trabajar

        ' On Error GoTo L0

        Dim dt As DataTable = f_dtDataTable("SELECT * FROM configuracion ", g_strConexion)

        ' Any rows after the first are ignored, so only one configuration row counts.
        If dt.Rows.Count > 0 Then
            g_strNombreEntidad = dt.Rows(0)("nom_entidad")
            g_strInformacion = dt.Rows(0)("dat_entidad")
            g_strCodigoDepartamento = dt.Rows(0)("codigo_departamento")
            g_strNombreDepartamento = dt.Rows(0)("nom_departamento")
            g_strCodigoMunicipio = dt.Rows(0)("codigo_municipio")
            g_strNombreMunicipio = dt.Rows(0)("nom_municipio")
        End If

        ' Runs outside the If, so the licence check always happens, even when no configuration row
        ' was found.
        f_licencia(g_strNombreEntidad)
L0:
        f_blnError()

    End Sub

    Private Sub CerrarVentana_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CerrarVentana.Click
        '       | Objetivo    | Cerrar todas las ventanas hijas abiertas

        Dim frm As Form

        ' MdiChildren returns an array snapshot, so closing forms inside the loop does not disturb
        ' the iteration.
        For Each frm In MdiChildren
            frm.Close()
        Next

    End Sub 'CerrarVentana_Click


    ''' <summary>
    ''' The variable is bound to the VB default instance, so repeated clicks reuse one open window
    ''' instead of making a new one. Setting MdiParent keeps it inside this frame, and Activate
    ''' brings it to the front.
    ''' </summary>
    Private Sub tsmAuxilio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmAuxilio.Click
        Dim frm As frmAuxilio = frmAuxilio
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmDeduccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeduccion.Click
        Dim frm As frmDeduccion = frmDeduccion
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmPeriodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPeriodo.Click
        Dim frm As frmPeriodo = frmPeriodo
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()
    End Sub

    Private Sub tsmGenerarNomina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmGenerarNomina.Click
        Dim frm As frmGenerarNomina = frmGenerarNomina
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()
    End Sub

    Private Sub tsmSalarioPersonal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSalarioPersonal.Click
        Dim frm As frmSalarioTercero = frmSalarioTercero
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmBonificacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmBonificacion.Click
        Dim frm As frmBonificacion = frmBonificacion
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmDescuento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDescuento.Click
        Dim frm As frmDescuento = frmDescuento
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmEntidadAporteSalud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmEntidadAporteSalud.Click

    End Sub

    Private Sub tsmEntidadAportePension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsmAportesParafiscales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsmLiquidacionNomina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmLiquidacionNomina.Click
        Dim frm As frmLiquidarNomina = frmLiquidarNomina
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub
    Private Sub tsmNovedadAuxilio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNovedadAuxilio.Click
        Dim frm As frmNovedadAuxilio = frmNovedadAuxilio
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    ''' <summary>
    ''' The copy screens open modally with ShowDialog rather than as MDI children, so the user must
    ''' finish them before using the main window again.
    ''' </summary>
    Private Sub tsmCopiarAuxilio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopiarAuxilio.Click
        frmCopiarNovedadAuxilio.ShowDialog()
    End Sub

    Private Sub tsmNovedadDeduccion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNovedadDeduccion.Click
        Dim frm As frmNovedadDeduccion = frmNovedadDeduccion
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmCopiarDeduccion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopiarDeduccion.Click
        frmCopiarNovedadDeduccion.ShowDialog()
    End Sub

    Private Sub tmsNovedadDescuento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsNovedadDescuento.Click
        Dim frm As frmNovedadDescuento = frmNovedadDescuento
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmCopiarDescuento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopiarDescuento.Click
        frmCopiarNovedadDescuento.ShowDialog()
    End Sub

    Private Sub tsmCopiarBonificacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopiarBonificacion.Click
        frmCopiarNovedadBonificacion.ShowDialog()
    End Sub

    Private Sub tsmNovedadBonificacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNovedadBonificacion.Click
        Dim frm As frmNovedadBonificacion = frmNovedadBonificacion
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmAportePatronalConcepto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAportePatronalConcepto.Click

    End Sub

    Private Sub tsmAportePatronalSalud_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAportePatronalSalud.Click
        Dim frm As frmAporteParafiscal = frmAporteParafiscal
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmAportePatronalPension_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAportePatronalPension.Click
        Dim frm As frmAporteCesantias = frmAporteCesantias
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmAportePatronalRiesgos_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tmsEntidadAporteRiegosProfesionales_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsmRetroactivoSueldo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRetroactivoSueldo.Click
        Dim frm As frmRetroactivoSueldo = frmRetroactivoSueldo
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub tsmSeccionNomina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSeccionNomina.Click
        Dim frm As frmSeccion = frmSeccion
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()

    End Sub

    Private Sub tsmNovedadRetroactivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNovedadRetroactivo.Click
        Dim frm As frmNovedaRetroactivoSueldo = frmNovedaRetroactivoSueldo
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()
    End Sub

    Private Sub tsmCopiarRetroactivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCopiarRetroactivo.Click
        frmCopiarNovedadRetroactivoSueldo.ShowDialog()
    End Sub

    Private Sub tsmIncentivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIncentivo.Click
        Dim frm As frmIncentivo = frmIncentivo
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()
    End Sub

    Private Sub tsmNovedadIncentivo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmNovedadIncentivo.Click
        Dim frm As frmNovedadIncentivo = frmNovedadIncentivo
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub CopiarIncentivoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopiarIncentivoToolStripMenuItem.Click
        frmCopiarNovedadIncentivo.ShowDialog()
    End Sub

    Private Sub pagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens the address with the system's default handler, which is normally the browser.
        System.Diagnostics.Process.Start("http://www.proveedor-nomina.example")

    End Sub

    ''' <summary>
    ''' The same dialog serves three document menu entries. The global flag set just before
    ''' ShowDialog is the only thing that differs between them.
    ''' </summary>
    Private Sub tsmGenerarDisponibilidadPresupuestal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        g_blnGenerarDisponibilidad = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    Private Sub tsmGenerarRegistroPresupuestal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        g_blnGenerarRegistro = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only this flag is set here; this handler does not reset g_blnGenerarDisponibilidad or
    ''' g_blnGenerarRegistro.
    ''' </summary>
    Private Sub tsmGenerarCausacionContable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGenerarCausacionContable.Click
        g_blnGenerarCausacion = True
        frmGenerarDocumentoNomina.ShowDialog()
    End Sub

    ''' <summary>
    ''' When PermisoSelect is False for GENERAR_DOCUMENTOS, the handler returns without opening the
    ''' dialog.
    ''' </summary>
    Private Sub tsmGenerarDocumentos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGenerarDocumentos.Click
        If Not f_Permiso("Seleccionar", Variables.GENERAR_DOCUMENTOS, g_strConexion).PermisoSelect Then
            Exit Sub
        End If
        frmGenerarDocumentosPatronalesParafiscales.ShowDialog()
    End Sub

    Private Sub tsmOperadorPlanillaIntegrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOperadorPlanillaIntegrada.Click
        Dim frm As frmOperadorPlanillaIntegrada = frmOperadorPlanillaIntegrada
        frm.MdiParent = Me
        frm.Activate()
        frm.Show()
    End Sub

    Private Sub tsmAporteFondoCesantias_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Checks the GENERAR_CESANTIAS select permission, then sets the shared causation flag before
    ''' opening the severance dialog modally.
    ''' </summary>
    Private Sub tsmGenerarDocumentosCesantias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGenerarDocumentosCesantias.Click
        If Not f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect Then
            Exit Sub
        End If
        g_blnGenerarCausacion = True
        frmGenerarcesantias.ShowDialog()
    End Sub

    Private Sub Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Version.Click

    End Sub

    Private Sub RegistrarHorasExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarHorasExtrasToolStripMenuItem.Click
        Dim frm As frmNovedadhorasextras = frmNovedadhorasextras
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub HorasExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorasExtrasToolStripMenuItem.Click
        Dim frm As frmhorasextras = frmhorasextras
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ConfiguracionPorcentjesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracionPorcentjesToolStripMenuItem.Click
        Dim frm As frmporcentaje = frmporcentaje
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    ''' <summary>
    ''' The service-bonus causation screen is gated by the same GENERAR_CESANTIAS permission as the
    ''' severance menu, and it also sets g_blnGenerarCausacion first.
    ''' </summary>
    Private Sub CausarPrimaDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CausarPrimaDeServiciosToolStripMenuItem.Click
        If Not f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect Then
            Exit Sub
        End If
        g_blnGenerarCausacion = True
        frmGenerarprimaservicios.ShowDialog()
    End Sub

    Private Sub PrimaDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaDeServiciosToolStripMenuItem.Click
        Dim frm As frmprimaservicios = frmprimaservicios
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()

    End Sub

    Private Sub RegistrarPrimasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrarPrimasToolStripMenuItem.Click
        Dim frm As frmNovedadprimas = frmNovedadprimas
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    ''' <summary>
    ''' Only a Yes answer opens the update window, as an MDI child; No leaves everything as it was.
    ''' </summary>
    Private Sub BuscarActualizacionesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click
        Select Case MsgBox("Desea buscar Actualizaciones?", _
                                MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                g_strApp)

            Case MsgBoxResult.Yes
                Dim frm As frmActualizacion = frmActualizacion
                frm.MdiParent = Me
                frm.Show()
                frm.Activate()

        End Select
    End Sub

    ''' <summary>
    ''' Does the same insert-or-update on the version row for program 17, but for the ruta column:
    ''' the startup folder plus "\actualizacion".
    ''' </summary>
    Private Sub Actualizalugarinstalacion()

        ' The path is stored in m_strVersion, which temporarily holds a path rather than a version
        ' until Actualizar_Version overwrites it.
        m_strVersion = Application.StartupPath & "\actualizacion"

        'Inserta la ruta de instalación en la tabla

        'On Error GoTo L0

        Dim dt As DataTable = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 17 & "'", g_strConexion)

        ' A missing row means this is the first run against this database. The insert creates the
        ' row that Actualizar_Version will later update.
        If dt.Rows.Count = 0 Then

            'Aca va todo normal                
            g_Tran = cn.BeginTransaction

            ' Quotes are doubled so a path such as C:\Prog's\app is stored as the literal
            ' 'C:\Prog''s\app' and the SQL string is not cut short.
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ruta) VALUES('" & _
                     17 & "','Nómina','" & Replace(m_strVersion, "'", "''") & "')", cn, g_Tran)
            g_Tran.Commit()

        Else  'Aca se modifica la ruta

            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE version SET ruta ='" & Replace(m_strVersion, "'", "''") & "' WHERE ide_programa ='" & 17 & "'", cn, g_Tran)
            g_Tran.Commit()

        End If

L0:
        If f_blnError() Then
            DeshacerTransaccion(g_Tran)
        End If
    End Sub


    ''' <summary>
    ''' Loads the currency names from the first row of Moneda into the shared globals monedapais and
    ''' monedapais1.
    ''' </summary>
    Private Sub moneda()
        Dim dt As DataTable = f_dtDataTable("SELECT * FROM Moneda ", g_strConexion)
        ' Rows(0) requires at least one row; if the Moneda table is empty, this line throws during
        ' Load.
        monedapais = dt.Rows(0)("nom_moneda")
        monedapais1 = dt.Rows(0)("nom_moneda1")

    End Sub

    ''' <summary>
    ''' The vacation causation entry reuses the GENERAR_CESANTIAS permission and the shared
    ''' causation flag, then opens its dialog modally.
    ''' </summary>
    Private Sub CausarVacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CausarVacacionesToolStripMenuItem.Click
        If Not f_Permiso("Seleccionar", Variables.GENERAR_CESANTIAS, g_strConexion).PermisoSelect Then
            Exit Sub
        End If
        g_blnGenerarCausacion = True
        frmGenerarvacacionesNomina.ShowDialog()
    End Sub

    Private Sub VacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VacacionesToolStripMenuItem.Click
        Dim frm As frmvacaciones = frmvacaciones
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub RegistroVacacionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistroVacacionesToolStripMenuItem.Click
        Dim frm As frmNovedadvacaciones = frmNovedadvacaciones
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub SymevioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' The entity and employer-contribution menus below each open a single reused MDI child window
    ''' in the same way as the other catalogue screens.
    ''' </summary>
    Private Sub SaludToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaludToolStripMenuItem.Click
        Dim frm As frmEntidadAporteSalud = frmEntidadAporteSalud
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PensionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PensionToolStripMenuItem.Click
        Dim frm As frmEntidadAportePension = frmEntidadAportePension
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub RiesgosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiesgosToolStripMenuItem.Click
        Dim frm As frmEntidadAporteRiegos = frmEntidadAporteRiegos
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub ConceptoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConceptoToolStripMenuItem.Click
        Dim frm As frmAportePatronal = frmAportePatronal
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub SaludToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaludToolStripMenuItem1.Click
        Dim frm As frmAportePatronalSalud = frmAportePatronalSalud
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub PensionToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PensionToolStripMenuItem1.Click
        Dim frm As frmAportePatronalPension = frmAportePatronalPension
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub RiesgosLaboralesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiesgosLaboralesToolStripMenuItem.Click
        Dim frm As frmAportePatronalRiegos = frmAportePatronalRiegos
        frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub
End Class
