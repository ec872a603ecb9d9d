' Partial form class whose constructor fills the general-settings screen from the database. It
' first builds the controls with InitializeComponent, then reads the configuracion table and
' copies only the first row into the form. Text columns go straight into text boxes. Three
' resolution dates are shown as dd/MM/yyyy. "S"/other flags become check boxes or a radio-button
' choice, and non-null logo columns become header images. If the table has no rows, every control
' keeps its designer default.
Partial Public Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so that handlers written with Handles clauses can
    ''' attach to their events; the constructor below reads and sets several of them.
    ''' </summary>
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents txtprefijopos As SySObjects.SySTextBox
    Public WithEvents txtclavepos As SySObjects.SySTextBox
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents txtnumeracionpos As SySObjects.SySTextBox
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents txtresoluciondocs As SySObjects.SySTextBox
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents Label36 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents txtnumeraciondocs As SySObjects.SySTextBox
    Public WithEvents txtprefijodocs As SySObjects.SySTextBox
    Public WithEvents txtclavedocs As SySObjects.SySTextBox
    Public WithEvents txturldian2 As SySObjects.SySTextBox
    Public WithEvents txturldian1 As SySObjects.SySTextBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents txtsetpruebasnomina As SySObjects.SySTextBox
    Public WithEvents txtclavesoftwarenomina As SySObjects.SySTextBox
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents txtidsoftwarenomina As SySObjects.SySTextBox
    Public WithEvents Label41 As System.Windows.Forms.Label

    ''' <summary>
    ''' The order matters: InitializeComponent must run before any assignment below, because until
    ''' then the control fields are Nothing and setting their Text would throw.
    ''' </summary>
    Public Sub New()

        ' Windows Form Designer - Inicie aquí los controles personalizados y las llamadas al componente InitializeComponent()

        InitializeComponent()

        ' Agregue las demás instrucciones de inicialización

        Dim tblDatos As DataTable
        ' The query has no WHERE clause, so it relies on the table holding one settings row; any
        ' further rows are ignored, because only Rows(0) is read.
        Dim sel As String = "SELECT * FROM configuracion "
        tblDatos = SqlS.f_dtDataTable(sel, Variables.g_strConexion)
        ' An empty table skips all loading, which leaves the form blank instead of failing on
        ' Rows(0).
        If tblDatos.Rows.Count > 0 Then

            ' ToString turns a DBNull column into an empty string, so null text settings show as
            ' empty boxes rather than raising an error.
            Me.txtNIT.Text = tblDatos.Rows(0).Item("nit_entidad").ToString
            Me.txtNombre.Text = tblDatos.Rows(0).Item("nom_entidad").ToString
            Me.txtDireccion.Text = tblDatos.Rows(0).Item("dir_entidad").ToString
            Me.txtTelefono.Text = tblDatos.Rows(0).Item("tel_entidad").ToString
            Me.txtNombre.Text = tblDatos.Rows(0).Item("nom_entidad").ToString
            Me.txtNitGerente.Text = tblDatos.Rows(0).Item("nit_gerente").ToString
            Me.txtGerente.Text = tblDatos.Rows(0).Item("nom_gerente").ToString
            Me.txtCargo.Text = tblDatos.Rows(0).Item("car_gerente").ToString
            Me.txtEslogan.Text = tblDatos.Rows(0).Item("eslogan_entidad").ToString
            Me.txtResolucionFacturacion.Text = tblDatos.Rows(0).Item("resolucion_facturacion").ToString
            Me.txtresolucionvalviza.Text = tblDatos.Rows(0).Item("resolucion_valviza").ToString
            Me.txtresoluciondocs.Text = tblDatos.Rows(0).Item("resolucion_facturaciond").ToString
            Me.txtObservacion.Text = tblDatos.Rows(0).Item("msg_ticket").ToString
            Me.txtclave.Text = tblDatos.Rows(0).Item("clave_resolucion").ToString
            Me.txtclavepos.Text = tblDatos.Rows(0).Item("clave_resolucionp").ToString
            Me.txtclavedocs.Text = tblDatos.Rows(0).Item("clave_resoluciond").ToString
            Me.txtprefijo.Text = tblDatos.Rows(0).Item("prefijo").ToString
            Me.txtprefijopos.Text = tblDatos.Rows(0).Item("prefijop").ToString
            Me.txtprefijodocs.Text = tblDatos.Rows(0).Item("prefijod").ToString
            Me.txtcodigomunicipio.Text = tblDatos.Rows(0).Item("codigo_municipio").ToString
            Me.txtcodigodepartamento.Text = tblDatos.Rows(0).Item("codigo_departamento").ToString
            Me.txtnombremunicipio.Text = tblDatos.Rows(0).Item("Nom_municipio").ToString
            Me.txtnombredepar.Text = tblDatos.Rows(0).Item("Nom_departamento").ToString
            Me.txturldian1.Text = tblDatos.Rows(0).Item("urldian1").ToString
            Me.txturldian2.Text = tblDatos.Rows(0).Item("urldian2").ToString
            Me.txtidsoftware.Text = tblDatos.Rows(0).Item("ide_software").ToString
            Me.txtclavesoftware.Text = tblDatos.Rows(0).Item("clave_software").ToString
            Me.txtidsoftwarepos.Text = tblDatos.Rows(0).Item("ide_softwarepos").ToString
            Me.txtsetpruebas.Text = tblDatos.Rows(0).Item("ide_setpruebas").ToString
            Me.txtsetpruebaspos.Text = tblDatos.Rows(0).Item("ide_setpruebaspos").ToString
            Me.txtsetpruebasnomina.Text = tblDatos.Rows(0).Item("ide_setpruebasni").ToString
            Me.txtclavesoftwarepos.Text = tblDatos.Rows(0).Item("clave_softwarepos").ToString
            Me.txtclavesoftwarenomina.Text = tblDatos.Rows(0).Item("clave_softwareni").ToString
            Me.txtclavecertificado.Text = tblDatos.Rows(0).Item("clve_cer").ToString
            Me.txtcorreo.Text = tblDatos.Rows(0).Item("correo").ToString
            Me.txttipodian.Text = tblDatos.Rows(0).Item("fax_entidad").ToString
            Me.txtFax.Text = tblDatos.Rows(0).Item("consecutivo_enviodian").ToString
            Me.txtnumeracion.Text = tblDatos.Rows(0).Item("numeracion").ToString
            Me.txtnumeracionpos.Text = tblDatos.Rows(0).Item("numeracionp").ToString
            Me.txtnumeraciondocs.Text = tblDatos.Rows(0).Item("numeraciond").ToString
            Me.txttoken.Text = tblDatos.Rows(0).Item("token").ToString
            ' CDate needs a value that converts to a date, so these three columns must not be
            ' null, unlike the text columns above. The format gives two-digit day and month and a
            ' four-digit year, so the fifth day of March shows as 05/03 followed by the year.
            Me.mskFecha.Text = Format(CDate(tblDatos.Rows(0).Item("fecha_resolucion")), "dd/MM/yyyy")
            Me.mskfechapos.Text = Format(CDate(tblDatos.Rows(0).Item("fecha_resolucionp")), "dd/MM/yyyy")
            Me.mskfechadocs.Text = Format(CDate(tblDatos.Rows(0).Item("fecha_resoluciond")), "dd/MM/yyyy")


            ' Only an exact uppercase "S" checks the box; "N", a lowercase "s", or a null column
            ' (empty after ToString) all leave it unchecked.
            If tblDatos.Rows(0).Item("cliente").ToString() = "S" Then
                Me.chkcliente.CheckState = CheckState.Checked
            Else
                Me.chkcliente.CheckState = CheckState.Unchecked
            End If

            If tblDatos.Rows(0).Item("dian").ToString() = "S" Then
                Me.chkdian.CheckState = CheckState.Checked
            Else
                Me.chkdian.CheckState = CheckState.Unchecked
            End If

            ' The same "S" rule applies here and controls whether the inventory-discharge option
            ' appears selected.
            If tblDatos.Rows(0).Item("des_inventario").ToString() = "S" Then
                Me.chkDescargarInventario.CheckState = CheckState.Checked
            Else
                Me.chkDescargarInventario.CheckState = CheckState.Unchecked
            End If

            ' A column value of "S" selects rbtsi; any other value selects Rbtno. This comparison
            ' uses the raw column value rather than ToString, unlike the check-box tests above it.
            If tblDatos.Rows(0).Item("costo") = "S" Then
                Me.rbtsi.Checked = True
            Else
                Me.Rbtno.Checked = True
            End If

            ' The IsDBNull guard means a missing left logo leaves the picture box with its
            ' designer image; the image is built only when bytes are stored.
            If Not IsDBNull(tblDatos.Rows(0).Item("logo_encabezado_izquierdo")) Then
                Me.picEncabezadoIzquierdo.Image = pg.Bytes2Image(tblDatos.Rows(0)("logo_encabezado_izquierdo"))
            End If

            ' The right header logo follows the same rule: it loads only when the column is not
            ' null, and the two logos load independently of each other.
            If Not IsDBNull(tblDatos.Rows(0).Item("logo_encabezado_derecho")) Then
                Me.picEncabezadoDerecho.Image = pg.Bytes2Image(tblDatos.Rows(0)("logo_encabezado_derecho"))
            End If

        End If


    End Sub

End Class
