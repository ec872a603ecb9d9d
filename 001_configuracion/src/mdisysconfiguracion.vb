' MDI parent window for the configuration module. On load it sets the regional culture and shows
' the user in the status bar. It then writes the installed version and install path into the
' version table, loads the entity data into globals and hands the toolbar to ts. Its menu handlers
' open the catalogue forms as child windows inside it, or as a modal dialog. All database work
' goes through the shared connection cn, the shared transaction g_Tran and the connection string
' g_strConexion. Closing asks for confirmation first, then disposes the login form and closes cn.
Imports System.Data
Imports sysGerencieLib.SqlS
Imports sysGerencieLib.str
Imports sysGerencieLib.pg

Public Class mdisysconfiguracion
    ''' <summary>
    ''' Holds "Major.Minor.Build" while Actualizar_Version runs, then Actualizalugarinstalacion
    ''' overwrites it with the install path, so any later read sees the path.
    ''' </summary>
    Dim m_strVersion As String
    ''' <summary>
    ''' Load still assigns this hidden toolbar to ts afterwards.
    ''' </summary>
    Private Sub VisibleMenu()
        Me.tsBarra.Visible = False
        Me.tsmSalir.Image = My.Resources.Recurso.salir24
    End Sub

    Private Sub tsmCascada_Click(sender As Object, e As EventArgs) Handles tsmCascada.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub tsmMosaicoVertical_Click(sender As Object, e As EventArgs) Handles tsmMosaicoVertical.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub tsmMosaicoHorizontal_Click(sender As Object, e As EventArgs) Handles tsmMosaicoHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub tsmOrganizarIcono_Click(sender As Object, e As EventArgs) Handles tsmOrganizarIcono.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub tsmCerrar_Click(sender As Object, e As EventArgs) Handles tsmCerrar.Click
        ' MdiChildren returns an array snapshot, so closing children while looping does not
        ' disturb the iteration.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub tsmSalir_Click(sender As Object, e As EventArgs) Handles tsmSalir.Click
        Me.Close()
    End Sub

    Private Sub mdisysconfiguracion_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Resume Next keeps the steps independent, so a failure in Dispose still lets cn.Close
        ' run.
        On Error Resume Next
        frmInicioSesion2.Dispose()
        cn.Close()
    End Sub

    Private Sub mdisysconfiguracion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Only No cancels. Yes lets the close go ahead, whether it came from the window box or
        ' from the Salir menu calling Me.Close.
        Select Case MsgBox("Desea salir de la aplicación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Application.Info.ProductName)
            Case MsgBoxResult.No
                e.Cancel = True
        End Select
    End Sub

    Friend Sub ActivarMenu()

    End Sub

    ''' <summary>
    ''' Both Actualizar_Version and Actualizalugarinstalacion call cn.BeginTransaction, so cn must
    ''' already be open here. Actualizar_Version runs first, so when it succeeds the version row
    ''' exists and the later call takes its update branch.
    ''' </summary>
    Private Sub mdisysconfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        EstablecerCulturaRegionalColombia()
        stsNombreCompleto.Text = g_strNombreCompleto
        stsUsuario.Text = g_strNombreUsuario
        Actualizar_Version()
        VisibleMenu()
        eliminarArchivoVersion()
        CargarInformacionEntidad()
        Actualizalugarinstalacion()

        ts = Me.tsBarra

    End Sub

    ''' <summary>
    ''' Only the first row of configuracion is read. If the table is empty, g_strNombreEntidad and
    ''' g_strInformacion keep their previous values.
    ''' </summary>
    Private Sub CargarInformacionEntidad()
        Dim dtInformacion As DataTable

        On Error GoTo L0

        ' The query opens with the connection string rather than the shared cn.
        dtInformacion = f_dtDataTable("SELECT * FROM configuracion ", g_strConexion)
        If dtInformacion.Rows.Count > 0 Then
            g_strNombreEntidad = dtInformacion.Rows(0).Item("nom_entidad")
            g_strInformacion = dtInformacion.Rows(0).Item("dat_entidad")
        End If
' There is no Exit Sub before the label, so f_blnError("") is reached on success as well as after
' an error.
L0:
        f_blnError("")
    End Sub

    Private Sub tsmMunicipio_Click(sender As Object, e As EventArgs) Handles tsmMunicipio.Click
        ' This uses the My.Forms default instance. A second click shows and activates the same
        ' window rather than creating another, and a new instance is created only after the old
        ' one has been disposed.
        With frmMunicipio
            .MdiParent = Me 'AL SER UN FROMULARIO MDI ESTO LE DA LA PROPIEDAD DE ABRIRSE EN EL FORMULARIO PRINCIPAL 
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub tsmDepartamento_Click(sender As Object, e As EventArgs) Handles tsmDepartamento.Click
        With frmDepartamento
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmCausaExterna_Click(sender As Object, e As EventArgs)
        With frmCargo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmCentroSalud_Click(sender As Object, e As EventArgs)
        With frmCentroCosto
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmDatosGenerales_Click(sender As Object, e As EventArgs) Handles tsmDatosGenerales.Click
        ' Modal and not an MDI child: the main window stays blocked until this dialog closes.
        frmDatosGenerales.ShowDialog()
    End Sub

    Private Sub CentroCosto_Click(sender As Object, e As EventArgs) Handles CentroCosto.Click
        With frmCentroCosto
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmCargo_Click(sender As Object, e As EventArgs) Handles tsmCargo.Click
        With frmCargo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub


    Private Sub tsmPesonal_Click(sender As Object, e As EventArgs) Handles tsmPesonal.Click

        With frmPersonal
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub tsmReconectar_Click(sender As Object, e As EventArgs) Handles tsmReconectar.Click
        On Error GoTo L0

        cn.ConnectionString = g_strConexion
        cn.Open()
        ' Exit Sub keeps a successful open from falling into the L0 handler.
        Exit Sub
L0:
        f_blnError("")

    End Sub

    Private Sub Actualizar_Version()

        m_strVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        On Error GoTo L0

        ' The number is concatenated inside quotes, so the condition compares against the text
        ' '18'. The same key is used in every query of both version procedures.
        Dim dttable As DataTable = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 18 & "'", g_strConexion)
        If dttable.Rows.Count = 0 Then
            ' Each write gets its own transaction on the shared g_Tran and commits immediately. On
            ' an error, control jumps to L0, where a True from f_blnError rolls back g_Tran
            ' through DeshacerTransaccion.
            g_Tran = cn.BeginTransaction
            f_intSQL("INSERT INTO version(ide_programa, nom_programa, ver_instalada) VALUES('" & 18 & "','Configuracion','" & m_strVersion & "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction
            f_intSQL("UPDATE version SET ver_instalada ='" & m_strVersion & "' WHERE ide_programa ='" & 18 & "'", cn, g_Tran)
            g_Tran.Commit()
        End If
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub MonedaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonedaToolStripMenuItem.Click
        With frmmoneda
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub SalarioMinimoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalarioMinimoToolStripMenuItem.Click
        With frmsalario
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub BuscarActualizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarActualizacionesToolStripMenuItem.Click
        ' The title uses g_strApp rather than the ProductName used by the exit prompt. Answering
        ' No opens nothing.
        Select Case MsgBox("Desea buscar Actualizaciones?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, g_strApp)
            Case MsgBoxResult.Yes
                With frmActualizacion
                    .MdiParent = Me
                    .Show()
                    .Activate()
                End With
            Case MsgBoxResult.No

        End Select
    End Sub
    Private Sub Actualizalugarinstalacion()
        ' For example, a StartupPath of C:\App gives C:\App\actualizacion.
        m_strVersion = Application.StartupPath & "\actualizacion"
        On Error GoTo L0

        Dim dttable As DataTable = f_dtDataTable("SELECT * FROM version WHERE ide_programa ='" & 18 & "'", g_strConexion)
        If dttable.Rows.Count = 0 Then
            g_Tran = cn.BeginTransaction
            f_intSQL("INSERT INTO version(ruta) VALUES('" & Replace(m_strVersion, "'", "''") & "')", cn, g_Tran)
            g_Tran.Commit()
        Else
            g_Tran = cn.BeginTransaction
            ' Replace doubles each single quote so that the path stays inside the SQL literal,
            ' e.g. D:\Mi'Carpeta becomes D:\Mi''Carpeta.
            f_intSQL("UPDATE version SET ruta ='" & Replace(m_strVersion, "'", "''") & "' WHERE ide_programa ='" & 18 & "'", cn, g_Tran)
            g_Tran.Commit()
        End If
L0:
        If f_blnError("") Then DeshacerTransaccion(g_Tran)
    End Sub

    Private Sub AñoDeTrabajoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AñoDeTrabajoToolStripMenuItem.Click

        ' Same default-instance pattern: repeated clicks reactivate the existing child window.
        With frmañotrabajo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub VendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VendedorToolStripMenuItem.Click

        With frmvendedor
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub PuntosClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntosClienteToolStripMenuItem.Click
        With frmpuntos
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub NormaInternacionalNIIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormaInternacionalNIIFToolStripMenuItem.Click
        With frmniif
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub FacturaDigitalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturaDigitalToolStripMenuItem.Click
        ' As with the other catalogue windows, setting MdiParent before Show keeps this form
        ' inside the main window.
        With frmfactura
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub

    Private Sub EnvioDeCorreoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnvioDeCorreoToolStripMenuItem.Click
        ' Activate brings an already-open instance to the front when the menu is chosen again.
        With frmcorreo
            .MdiParent = Me
            .Show()
            .Activate()
        End With
    End Sub
End Class
