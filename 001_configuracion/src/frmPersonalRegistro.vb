''' <summary>
''' Form for registering or editing a staff member as a row of the tercero table. The constructor
''' fills the cargo and cost-centre combos. Load sets the button images and wires the shared focus
''' and keypress handlers. On Accept, f_blnDatosCorrectos validates the input, the user confirms,
''' and GuardarPersonal runs an INSERT or an UPDATE inside g_Tran, chosen by the global
''' g_blnEditando, then commits and closes the form. Errors raised during the save jump to a label
''' in btnAceptar_Click that may roll the transaction back. g_strCodigoTercero carries the record
''' key between the caller and the save.
''' </summary>
Public Class frmPersonalRegistro
#Region "Declaraciones"
    ''' <summary>
    ''' In edit mode this must already hold the cod_ter of the record, because the UPDATE filters on
    ''' it and GuardarPersonal only assigns it on the insert path.
    ''' </summary>
    Friend g_strCodigoTercero As String
#End Region
#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' Called after InitializeComponent so the combos exist; GuardarPersonal later reads
        ' ItemData from the selected item of cboCargo and cboCentro.
        SqlS.LlenarObjeto("cargo", "nom_cargo", "cod_cargo", "", "nom_cargo", cboCargo, g_strConexion, -1)
        SqlS.LlenarObjeto("centro_costo", "nom_centro_costo", "cod_centro_costo", "", "nom_centro_costo", cboCentro, g_strConexion, -1)
    End Sub
#End Region
#Region "Métodos"
    ''' <summary>
    ''' Duplica las comillas simples para usar el texto dentro de una sentencia SQL
    ''' </summary>
    Private Function f_strTextoSQL(ByVal strTexto As String) As String
        ' Example: O'Neil becomes O''Neil, so the quote stays inside the SQL literal instead of
        ' ending it.
        Return Replace(strTexto, "'", "''")
    End Function
    ''' <summary>
    ''' Inserta o actualiza los datos en la base de datos
    ''' </summary>
    Private Sub GuardarPersonal()
        Dim strNombre As String
        Dim blnCrear As Boolean = True
        ' Example: "Ana" becomes "Ana" followed by 57 asterisks. Names of 60 or more characters
        ' are left unchanged. This padded value is used for the insert duplicate check and for
        ' both nom_ter and rep_legal.
        strNombre = txtPersonal.Text.PadRight(60, "*")   'Ubica al final de la cadena los asteríscos para la impresión
        ' Checks run in order: the identification first, then the padded name. The first match
        ' shows a message, moves focus and leaves before any transaction is opened.
        If Not g_blnEditando Then   'Si es para agregar verifica que no exista la identificación y el nombre
            If SqlS.f_blnEncontrado("tercero", "nit_ter='" & f_strTextoSQL(txtIdentificacion.Text) & "'", "nit_ter", g_strConexion) Then
                MsgBox("La identificación ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                txtIdentificacion.Focus()
                Exit Sub
            Else
                If SqlS.f_blnEncontrado("tercero", "nom_ter='" & f_strTextoSQL(strNombre) & "'", "nom_ter", g_strConexion) Then
                    MsgBox("EL funcionario ya se encuentra registrado.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtPersonal.Focus()
                    Exit Sub
                Else
                    ' The value assigned here becomes cod_ter in the INSERT below and stays in the
                    ' field after the save.
                    g_strCodigoTercero = pg.f_strCompletarCeros(SqlS.f_strMaximoMas1("tercero", "cod_ter", g_strConexion), 5)
                    'Inicia transacción
                    g_Tran = cn.BeginTransaction
                    ' cla_ter is fixed to 'N' and ide_mun to 1. est_tercero is the combo index
                    ' plus one, so the first entry stores '1'. Dates are parsed with CDate and
                    ' written as yyyyMMdd, e.g. 15/03/1990 gives 19900315. Sex is M only when
                    ' rbtMasculino is checked, otherwise F.
                    SqlS.f_intSQL("INSERT INTO tercero(cod_ter, nit_ter, nom_ter, rep_legal, cla_ter, dir_ter, tel_ter, email, ide_mun, cod_tipo, sex_tercero, fec_nacimiento, est_tercero, fec_ingreso, cod_cargo, cod_centro_costo)" &
                                  " VALUES('" & g_strCodigoTercero & "','" & f_strTextoSQL(txtIdentificacion.Text) & "','" & f_strTextoSQL(strNombre) & "','" & f_strTextoSQL(strNombre) & "','N', '" & f_strTextoSQL(txtDireccion.Text) & "','" & f_strTextoSQL(txtTelefono.Text) & "','" & f_strTextoSQL(txtEmail.Text) & "', '" & 1 & "', '" & f_strTextoSQL(txtTipo.Text) & "','" & IIf(rbtMasculino.Checked, "M", "F") &
                                  "', '" & Format(CDate(mskFechaNacimiento.Text), "yyyyMMdd") & "','" & cboEstado.SelectedIndex + 1 & "','" & Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "','" & cboCargo.Items(cboCargo.SelectedIndex).ItemData & "','" & cboCentro.Items(cboCentro.SelectedIndex).ItemData & "')", cn, g_Tran)

                End If
            End If
        Else
            If blnCrear Then
                ' Rows with the same nit_ter are excluded, so the record being edited does not
                ' count as its own duplicate. Here the name is compared as typed, without the
                ' asterisk padding.
                If SqlS.f_blnEncontrado("tercero ", "nom_ter='" & f_strTextoSQL(txtPersonal.Text) & "' AND nit_ter <>'" & f_strTextoSQL(txtIdentificacion.Text) & "'", "nom_ter", g_strConexion) Then
                    MsgBox("El funcionario ya se encuentra registrado con otro código.", MsgBoxStyle.Information, My.Application.Info.ProductName)
                    txtPersonal.Focus()
                    Exit Sub
                Else
                    g_Tran = cn.BeginTransaction
                    ' Only cargo, sex, birth date, tipo, estado, entry date and cost centre are
                    ' rewritten. Identification, name, address, phone and email keep their stored
                    ' values.
                    SqlS.f_intSQL("UPDATE tercero SET cod_cargo ='" & cboCargo.Items(cboCargo.SelectedIndex).ItemData & "', " &
                                              "sex_tercero ='" & IIf(rbtMasculino.Checked, "M", "F") & "', " &
                                              "fec_nacimiento ='" & Format(CDate(mskFechaNacimiento.Text), "yyyyMMdd") & "', " &
                                              "cod_tipo = '" & f_strTextoSQL(txtTipo.Text) & "', " &
                                              "est_tercero ='" & cboEstado.SelectedIndex + 1 & "', " &
                                              "fec_ingreso  ='" & Format(CDate(mskFechaIngreso.Text), "yyyyMMdd") & "'," &
                                              "cod_centro_costo ='" & cboCentro.Items(cboCentro.SelectedIndex).ItemData & "' " &
                                              "WHERE cod_ter ='" & g_strCodigoTercero & "'", cn, g_Tran)
                End If
            End If
        End If
        ' Reached only after one of the two branches has begun g_Tran. A failure in f_intSQL skips
        ' this line and goes to the error label in btnAceptar_Click.
        g_Tran.Commit()
        ' Closing raises FormClosed, which disposes the form.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Funcion que valida los datos antes de intentar insertar un registro de en ningún campo debe aparecer vacio
    ''' </summary>
    ''' <returns>True o false dependiendo del resultado de la validación</returns>
    Private Function f_blnDatosCorrectos() As Boolean
        ' Fields are checked in this order and the first failure stops the chain. Every failing
        ' branch falls through to End Function without a Return, giving the default False. Phone
        ' and email are not checked. The sex branch does not move focus.
        If txtIdentificacion.Text = "" Then
            MsgBox("Debe ingresar el la identificación del funcionario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtIdentificacion.Focus()
        ElseIf txtPersonal.Text = "" Then
            MsgBox("Debe ingresar el nombre del funcionario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtPersonal.Focus()
        ElseIf Not IsDate(mskFechaNacimiento.Text) Then
            MsgBox("Debe ingresar un formato de fecha valido, dd,mm,aaaa.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            mskFechaNacimiento.Focus()
        ElseIf Not rbtMasculino.Checked And Not rbtFemenino.Checked Then
            MsgBox("Debe seleccionar el sexo del profesional.", MsgBoxStyle.Information, My.Application.Info.ProductName)
        ElseIf Not IsDate(mskFechaIngreso.Text) Then
            MsgBox("Debe ingresar un formato de fecha valido, dd,mm,aaaa.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            mskFechaIngreso.Focus()
        ElseIf txtDireccion.Text = "" Then
            MsgBox("Debe ingresar la dirección del profesional.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            txtDireccion.Focus()
        ElseIf cboCargo.Text = "" Then
            MsgBox("Debe seleccionar el cargo del funcionario.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboCargo.Focus()
        ElseIf cboCentro.Text = "" Then
            MsgBox("Debe seleccionar el centro de utilidad.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboCentro.Focus()
        ElseIf cboEstado.Text = "" Then
            MsgBox("Debe ingresar el estado actual.", MsgBoxStyle.Information, My.Application.Info.ProductName)
            cboEstado.Focus()
        Else
            Return True
        End If
    End Function
#End Region
#Region "Eventos"
    ''' <summary>
    ''' Evento que se dispara al cerrar el formulario
    ''' </summary>
    Private Sub frmPersonalRegistro_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The form is disposed on every close, whether after a save or on cancel.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Evento que se dispara al cargr el formulario
    ''' </summary>
    Private Sub frmPersonalRegistro_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' A failure while assigning either image does not stop the handler wiring below. On Error
        ' GoTo 0 turns the default error handling back on for the rest of Load.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.guardar16
        btnCancelar.Image = My.Resources.Recurso.cancelar16
        On Error GoTo 0
        ' TextBox
        AddHandler txtIdentificacion.GotFocus, AddressOf pg.GotFocus
        AddHandler txtIdentificacion.LostFocus, AddressOf pg.LostFocus
        AddHandler txtIdentificacion.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler txtPersonal.GotFocus, AddressOf pg.GotFocus
        AddHandler txtPersonal.LostFocus, AddressOf pg.LostFocus
        AddHandler txtPersonal.KeyPress, AddressOf pg.TextoNoRequerido
        ' Masked Box
        AddHandler mskFechaNacimiento.GotFocus, AddressOf pg.GotFocus
        AddHandler mskFechaNacimiento.LostFocus, AddressOf pg.LostFocus
        AddHandler mskFechaNacimiento.KeyPress, AddressOf pg.FechaRequerida
        AddHandler rbtMasculino.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler rbtFemenino.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler mskFechaIngreso.GotFocus, AddressOf pg.GotFocus
        AddHandler mskFechaIngreso.LostFocus, AddressOf pg.LostFocus
        AddHandler mskFechaIngreso.KeyPress, AddressOf pg.FechaRequerida

        AddHandler txtDireccion.GotFocus, AddressOf pg.GotFocus
        AddHandler txtDireccion.LostFocus, AddressOf pg.LostFocus
        AddHandler txtDireccion.KeyPress, AddressOf pg.TextoRequerido
        AddHandler txtTelefono.GotFocus, AddressOf pg.GotFocus
        AddHandler txtTelefono.LostFocus, AddressOf pg.LostFocus
        AddHandler txtTelefono.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler txtEmail.GotFocus, AddressOf pg.GotFocus
        AddHandler txtEmail.LostFocus, AddressOf pg.LostFocus
        AddHandler txtEmail.KeyPress, AddressOf pg.TextoNoRequerido
        AddHandler txtEmail.GotFocus, AddressOf pg.GotFocus
        AddHandler txtEmail.LostFocus, AddressOf pg.LostFocus
        AddHandler txtEmail.KeyPress, AddressOf pg.TextoNoRequerido
        'ComboBox
        AddHandler cboCargo.GotFocus, AddressOf pg.GotFocus
        AddHandler cboCargo.LostFocus, AddressOf pg.LostFocus
        ' The combos use KeyDown, while the text and date fields use KeyPress.
        AddHandler cboCargo.KeyDown, AddressOf pg.TextoRequerido
        AddHandler cboCentro.GotFocus, AddressOf pg.GotFocus
        AddHandler cboCentro.LostFocus, AddressOf pg.LostFocus
        AddHandler cboCentro.KeyDown, AddressOf pg.TextoRequerido
        AddHandler cboEstado.GotFocus, AddressOf pg.GotFocus
        AddHandler cboEstado.LostFocus, AddressOf pg.LostFocus
        AddHandler cboEstado.KeyDown, AddressOf pg.TextoRequerido

    End Sub
    ''' <summary>
    ''' Evento que se dispara al hacer clic en el botón aceptar
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As System.EventArgs) Handles btnAceptar.Click
        ' Validation runs before the confirmation, so the user is not asked about data that would
        ' be rejected.
        If Not f_blnDatosCorrectos() Then Exit Sub
        ' 36 is MsgBoxStyle.YesNo (4) plus MsgBoxStyle.Question (32).
        If MsgBox("Desea guardar los cambios realizados?", 36, My.Application.Info.ProductName) = MsgBoxResult.No Then Exit Sub
        ' Any error in GuardarPersonal or in the grid refresh jumps to the fallo label.
        On Error GoTo fallo
        GuardarPersonal()
        'Refresca el grid
        frmPersonal.BuscarPersonal()
' Successful runs also reach this line by falling through the label. Whether DeshacerTransaccion
' runs depends on the result of pg.f_blnError.
fallo:  If pg.f_blnError("") Then SqlS.DeshacerTransaccion(g_Tran)
    End Sub
    Private Sub cboCargo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboCargo.SelectedIndexChanged

    End Sub

    Private Sub cboEstado_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboEstado.SelectedIndexChanged

    End Sub
#End Region
End Class
