Namespace SySObjects

    ''' <summary>Key handlers for entry controls.</summary>
    Public NotInheritable Class Requerido
        Private Sub New()
        End Sub

        ''' <summary>Enter moves to the next control only when the control holds text; the Enter is swallowed.</summary>
        Public Shared Sub TextoRequerido(sender As Object, e As KeyPressEventArgs)
            If e.KeyChar = ChrW(13) Then
                If Trim(CType(sender, Control).Text) <> "" Then SendKeys.Send("{TAB}")
                e.KeyChar = ChrW(0)
            End If
        End Sub
    End Class

    ''' <summary>General helpers for forms.</summary>
    Public NotInheritable Class ProcsGen
        Private Sub New()
        End Sub

        ''' <summary>Shows a pending VB error (Mensaje first, else its description), clears it and returns True; False when none is pending.</summary>
        Public Shared Function f_blnError(Optional ByRef Mensaje As String = "") As Boolean
            Cursor.Current = Cursors.Default
            Dim Hubo = Err.Number <> 0
            If Hubo Then MsgBox(If(String.IsNullOrEmpty(Mensaje), Err.Description, Mensaje), MsgBoxStyle.Information)
            Err.Clear()
            Return Hubo
        End Function

        ''' <summary>Number in a value; DBNull, Nothing, blank or non-numeric text give 0.</summary>
        Public Shared Function f_Val(Objeto As Object) As Double
            If Objeto Is Nothing OrElse IsDBNull(Objeto) OrElse Not IsNumeric(Objeto) Then Return 0
            Return CDbl(Objeto)
        End Function

        ''' <summary>Enables or disables a box (Window/Control colour); "Vacio" leaves its text as it is.</summary>
        Public Shared Sub ActDes(Objeto As Control, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing, Optional ValorActivar As String = "Vacio", Optional ValorDesactivar As String = "Vacio")
            Objeto.Enabled = Activar
            Objeto.BackColor = If(Activar, SystemColors.Window, SystemColors.Control)
            Dim Valor = If(Activar, ValorActivar, ValorDesactivar)
            If Valor <> "Vacio" Then Objeto.Text = Valor
            If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then ObjetoEnfocar.Focus()
        End Sub

        Private Shared ReadOnly Unidades As String() = {"", "un", "dos", "tres", "cuatro", "cinco", "seis", "siete", "ocho", "nueve", "diez",
            "once", "doce", "trece", "catorce", "quince", "dieciséis", "diecisiete", "dieciocho", "diecinueve", "veinte", "veintiún",
            "veintidós", "veintitrés", "veinticuatro", "veinticinco", "veintiséis", "veintisiete", "veintiocho", "veintinueve"}
        Private Shared ReadOnly Decenas As String() = {"", "", "", "treinta", "cuarenta", "cincuenta", "sesenta", "setenta", "ochenta", "noventa"}
        Private Shared ReadOnly Centenas As String() = {"", "ciento", "doscientos", "trescientos", "cuatrocientos", "quinientos",
            "seiscientos", "setecientos", "ochocientos", "novecientos"}

        ''' <summary>
        ''' Spells the numbers of a text in Spanish words (other words are kept), followed by the currency name
        ''' (singular for one, plural otherwise); two decimals are spelled as "con ... centavos".
        ''' </summary>
        Public Shared Function f_strNumeroPalabra(Numero As String, Optional TipoCambioSingular As String = "", Optional TipoCambioPlural As String = "", Optional xInternal As Integer = 0) As String
            Dim Partes As New List(Of String)
            For Each Token In Trim(Numero).Split(" "c)
                Dim v As Decimal
                If Not Decimal.TryParse(Token.Replace(",", "."), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, v) Then
                    Partes.Add(Token) : Continue For
                End If
                Dim Entero = Decimal.Truncate(Math.Abs(v))
                Dim Cent = CInt(Decimal.Truncate((Math.Abs(v) - Entero) * 100))
                Dim s = If(v < 0, "menos ", "") & If(Entero = 0, "cero", Palabras(Entero))
                s &= " " & If(Entero = 1, TipoCambioSingular, TipoCambioPlural)
                If Cent > 0 Then s &= " con " & Palabras(Cent) & If(Cent = 1, " centavo", " centavos")
                Partes.Add(s.Trim())
            Next
            Return String.Join(" ", Partes).Replace("  ", " ").Trim()
        End Function

        Private Shared Function Palabras(n As Decimal) As String
            If n = 0 Then Return ""
            If n >= 1000000 Then
                Dim m = Decimal.Truncate(n / 1000000)
                Return (If(m = 1, "un millón", Palabras(m) & " millones") & " " & Palabras(n Mod 1000000)).Trim()
            End If
            If n >= 1000 Then
                Dim m = Decimal.Truncate(n / 1000)
                Return (If(m = 1, "mil", Palabras(m) & " mil") & " " & Palabras(n Mod 1000)).Trim()
            End If
            Dim i = CInt(n)
            If i = 100 Then Return "cien"
            If i > 100 Then Return (Centenas(i \ 100) & " " & Palabras(i Mod 100)).Trim()
            If i < 30 Then Return Unidades(i)
            Return Decenas(i \ 10) & If(i Mod 10 > 0, " y " & Unidades(i Mod 10), "")
        End Function
    End Class

    Namespace BaseDatos

        ''' <summary>Fills list controls from a Firebird database.</summary>
        Public NotInheritable Class Firebird
            Private Sub New()
            End Sub

            ''' <summary>A list entry: shows Name and carries one or two IDs.</summary>
            Public Class Elemento
                Public Property Name As String
                Public Property ItemData As String
                Public Property ItemData1 As String
                Public Overrides Function ToString() As String
                    Return Name
                End Function
            End Class

            ''' <summary>
            ''' Fills the combo with CampoMostrar of Tabla (filtered by Condicion, ordered by OrdenarPor); each entry
            ''' carries the one or two fields of CampoItemData as ItemData/ItemData1. Errors are shown as a message.
            ''' </summary>
            Public Shared Sub LlenarObjeto(Tabla As String, CampoMostrar As String, CampoItemData As String, Condicion As String, OrdenarPor As String, ComboBox As ComboBox, Conexion As String, Optional SelectedIndex As Integer = -1)
                Try
                    Dim dt As New DataTable
                    Using da As New FbDataAdapter("SELECT " & CampoMostrar & If(CampoItemData <> "", ", " & CampoItemData, "") &
                                                  " FROM " & Tabla & If(Condicion <> "", " WHERE " & Condicion, "") &
                                                  If(OrdenarPor <> "", " ORDER BY " & OrdenarPor, ""), Conexion)
                        da.Fill(dt)
                    End Using
                    ComboBox.Items.Clear()
                    For Each r As DataRow In dt.Rows
                        If CampoItemData = "" Then
                            ComboBox.Items.Add(r(0))
                        Else
                            ComboBox.Items.Add(New Elemento With {.Name = r(0).ToString(), .ItemData = r(1).ToString(),
                                                .ItemData1 = If(dt.Columns.Count > 2, r(2).ToString(), Nothing)})
                        End If
                    Next
                    If SelectedIndex < ComboBox.Items.Count Then ComboBox.SelectedIndex = SelectedIndex
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Information)
                End Try
            End Sub
        End Class

    End Namespace

End Namespace
