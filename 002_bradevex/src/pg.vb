' Provides shared helpers for a Windows Forms client: spelling amounts as Spanish words, enabling
' and highlighting input controls, filtering keystrokes, and formatting numbers, dates and times
' for display and for SQL text. The key filters (Entero, PF, PFGrid) return either the accepted
' character or a rejection value. The KeyPress handlers write that result back into e.KeyChar
' before EC decides whether Enter moves to the next field. Many helpers depend on the thread
' culture, which EstablecerCulturaRegionalColombia sets to es-CO with a comma decimal and
' day-first dates. Others depend on globals such as g_strTipoServidor, g_strApp and the shared
' connection cn. The nested classes build INSERT and UPDATE text from field/value pairs, and check
' a hashed expiry record stored in a database table.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Globalization
Imports SySObjects

''' <summary>
''' Members of a VB Module are shared, so forms anywhere in the project can call these helpers
''' unqualified or attach them with AddHandler ... AddressOf.
''' </summary>
Module pg
    '--- f_strNumeroPalabra
    Private Const glbSubS As String = "ctv M/L"
    Private Const glbSubP As String = "ctvs M/L"
    Private Const glbSubS2 As String = "centésimo"
    Private Const glbSubP2 As String = "centésimos"

    ''' <summary>
    ''' Converts a number, or a text holding numbers separated by spaces, into Spanish words.
    ''' xInternal selects the mode. Mode 0 scans the text token by token. Mode 1 reads one integer
    ''' and appends the singular or plural currency word. Mode 2 reads one group of three digits
    ''' with no suffix, "uno" or "cero", and is used by the thousands loop. The currency words
    ''' arrive ByRef but are never reassigned here.
    ''' </summary>
    Public Function f_strNumeroPalabra(Numero As String, Optional ByRef TipoCambioSingular As String = "", Optional ByRef TipoCambioPlural As String = "", Optional ByRef xInternal As Integer = 0) As String
        Dim lcNumero As String
        Dim lcDecimales As String
        Dim lcCentena, lcDecena, lcUnidad As String
        Dim llTieneCentena, llTieneDecena, llTieneUnidad As Boolean
        Dim Strings() As String
        Dim i As Integer, lcCadena As String
        Dim j As Integer
        Dim n As String, lcNumeroAl As String
        Dim NumeroArray() As String
        Dim NumeroArrayAl() As String

        Dim lcRetorno As String = ""
        ' Commas become dots so that both decimal separators reach the same split below. Only the
        ' last dot in a token is treated as the decimal point.
        lcNumero = Trim(Replace(Numero, ",", "."))

        'Aplica algorintmo para saber cuanto se lee cuando el número tiene posiciones despues del Punto
        ' Dejo de funcionar porque el numero se envia con formato 1.200.000,00 es decir con separador de miles
        If xInternal = 0 Then
            ' In mode 0 the text is split on single spaces and each token is handled on its own.
            ' So "total 15 y 2.5" keeps its words and converts only the numeric tokens.
            Strings = Split(lcNumero, Space(1))

            For i = 0 To UBound(Strings)
                If IsNumeric(Strings(i)) Then

                    If InStr(1, Strings(i), ".", vbTextCompare) > 0 Then
                        ' Everything before the last dot is read as the integer part. For
                        ' "1250.5", lcDecimales becomes "1250", which is spelled in mode 1 with
                        ' the caller's currency words.
                        lcDecimales = Left(Strings(i), InStrRev(Strings(i), ".", , vbTextCompare) - 1)

                        ' A negative value gets "menos " here. The recursive call then drops the
                        ' leading minus sign at the non-digit check in mode 1.
                        lcRetorno = lcRetorno & IIf(CDbl(lcDecimales) < 0, "menos ", "") & f_strNumeroPalabra(lcDecimales, TipoCambioSingular, TipoCambioPlural, 1)

                        ' At most two digits after the last dot are kept, so ".567" reads as 56
                        ' cents and the third digit is discarded.
                        lcCadena = Mid(Mid(Strings(i), InStrRev(Strings(i), ".", , vbTextCompare) + 1), 1, 2)

                        ' A single decimal digit stands for tens of cents. "5" becomes "50", so
                        ' "1250.5" ends in "con cincuenta ctvs M/L".
                        If Len(lcCadena) = 1 Then lcCadena = lcCadena & 0

                        ' A zero decimal part such as ".00" adds only a space, so no "con ..."
                        ' clause appears after the integer words.
                        If Val(lcCadena) > 0 Then
                            ' A leading zero means a single digit of hundredths. "05" is spelled
                            ' "cinco" with the centésimo words, while "50" uses the ctv words.
                            If Left(lcCadena, 1) = "0" Then
                                lcRetorno = lcRetorno & " con " & f_strNumeroPalabra(lcCadena, glbSubS2, glbSubP2, 1) & Space(1)
                            Else
                                lcRetorno = lcRetorno & " con " & f_strNumeroPalabra(lcCadena, glbSubS, glbSubP, 1) & Space(1)
                            End If
                        Else
                            lcRetorno = lcRetorno & Space(1)
                        End If

                    Else
                        ' A token with no dot is read whole, with " M/L" added to both currency
                        ' words. Because the singular word is then non-empty, a final "un" is not
                        ' turned into "uno", so "1" reads "un" followed by M/L.
                        lcRetorno = lcRetorno & IIf(CDbl(Strings(i)) < 0, "menos ", "") & f_strNumeroPalabra(Strings(i), TipoCambioSingular & " M/L", TipoCambioPlural & " M/L", 1) & Space(1)
                    End If
                Else
                    ' Non-numeric tokens are copied unchanged, each followed by one space. The
                    ' final Trim removes spaces only at the two ends.
                    lcRetorno = lcRetorno & Strings(i) & Space(1)
                End If
            Next i
            'Cambio forzado para los numeros menores de 3 digitos 600, 90, 80...
        Else

            ' Strips one leading non-digit character. This is the minus sign of a negative amount
            ' passed down from mode 0.
            If IsNumeric(Left(lcNumero, 1)) = False Then
                lcNumero = Mid(lcNumero, 2)
            End If

            ' An empty string compares equal to Nothing in VB, so an empty input is read as zero.
            If lcNumero = Nothing Then lcNumero = "0"

            ' Left-pads the digits to a multiple of three so they split into whole groups. For
            ' example, "1234" becomes "001234".
            Do While Not Len(lcNumero) Mod 3 = 0
                lcNumero = "0" & lcNumero
            Loop

            ' Dividing the length by three gives the group count. With "001234" the array gets two
            ' slots.
            ReDim NumeroArray(Len(lcNumero) / 3 - 1)

            For i = 0 To UBound(NumeroArray)
                ' Groups are taken from the left, so index 0 holds the most significant digits:
                ' "001" and then "234".
                NumeroArray(i) = Mid(lcNumero, (i + 1) * 3 - 2, 3)
            Next

            'Primero analiza cuando es una centena y decenas
            If UBound(NumeroArray) = 0 Then
                ' A single group means a value below 1000. The units word is chosen first, then
                ' the tens and hundreds steps wrap or replace it, so the order of the three Select
                ' blocks matters.
                lcCentena = Left(lcNumero, 1)
                llTieneCentena = Val(lcCentena) > 0
                lcDecena = Mid(lcNumero, 2, 1)
                llTieneDecena = Val(lcDecena) > 0
                lcUnidad = Right(lcNumero, 1)
                llTieneUnidad = Val(lcUnidad) > 0

                ' lcRetorno starts empty, so a units digit of 0 leaves it empty for the tens and
                ' hundreds steps to fill. A "1" gives the short form "un", which later becomes
                ' "uno" only where no currency word follows.
                Select Case lcUnidad
                    Case "1" : lcRetorno = "un"
                    Case "2" : lcRetorno = "dos"
                    Case "3" : lcRetorno = "tres"
                    Case "4" : lcRetorno = "cuatro"
                    Case "5" : lcRetorno = "cinco"
                    Case "6" : lcRetorno = "seis"
                    Case "7" : lcRetorno = "siete"
                    Case "8" : lcRetorno = "ocho"
                    Case "9" : lcRetorno = "nueve"
                End Select

                Select Case lcDecena
                    ' The teens 10 to 16 have their own words, which replace the units word. The
                    ' numbers 17, 18 and 19 are formed as "dieci" plus the units word:
                    ' "diecisiete", "dieciocho", "diecinueve".
                    Case "1"
                        Select Case lcUnidad
                            Case "0" : lcRetorno = "diez"
                            Case "1" : lcRetorno = "once"
                            Case "2" : lcRetorno = "doce"
                            Case "3" : lcRetorno = "trece"
                            Case "4" : lcRetorno = "catorce"
                            Case "5" : lcRetorno = "quince"
                            Case "6" : lcRetorno = "dieciséis"
                            Case Else
                                lcRetorno = "dieci" & lcRetorno
                        End Select

                    Case "2"
                        ' The twenties fuse into one word. Units 2 and 3 take an accent, so 22
                        ' reads "veintidós" and 23 reads "veintitrés". 21 reads "veintiun" until
                        ' the "uno" rule applies.
                        If llTieneUnidad Then
                            If lcUnidad = "2" Then
                                lcRetorno = "dós"
                            End If
                            If lcUnidad = "3" Then
                                lcRetorno = "trés"
                            End If
                            lcRetorno = "veinti" & lcRetorno
                        Else
                            lcRetorno = "veinte"
                        End If

                    ' From thirty upward, the tens word and the units word are joined with " y ".
                    ' So 35 reads "treinta y cinco", while 30 reads just "treinta".
                    Case "3"
                        If llTieneUnidad Then
                            lcRetorno = "treinta y " & lcRetorno
                        Else
                            lcRetorno = "treinta"
                        End If

                    Case "4"
                        If llTieneUnidad Then
                            lcRetorno = "cuarenta y " & lcRetorno
                        Else
                            lcRetorno = "cuarenta"
                        End If

                    Case "5"
                        If llTieneUnidad Then
                            lcRetorno = "cincuenta y " & lcRetorno
                        Else
                            lcRetorno = "cincuenta"
                        End If

                    Case "6"
                        If llTieneUnidad Then
                            lcRetorno = "sesenta y " & lcRetorno
                        Else
                            lcRetorno = "sesenta"
                        End If

                    Case "7"
                        If llTieneUnidad Then
                            lcRetorno = "setenta y " & lcRetorno
                        Else
                            lcRetorno = "setenta"
                        End If

                    Case "8"
                        If llTieneUnidad Then
                            lcRetorno = "ochenta y " & lcRetorno
                        Else
                            lcRetorno = "ochenta"
                        End If

                    Case "9"
                        If llTieneUnidad Then
                            lcRetorno = "noventa y " & lcRetorno
                        Else
                            lcRetorno = "noventa"
                        End If

                End Select

                Select Case lcCentena
                    ' One hundred uses "cien" when it stands alone and "ciento" before anything
                    ' else: 100 reads "cien" and 105 reads "ciento cinco". The other hundreds only
                    ' add a space when something follows.
                    Case "1"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "ciento " & lcRetorno
                        Else
                            lcRetorno = "cien"
                        End If

                    Case "2"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "doscientos " & lcRetorno
                        Else
                            lcRetorno = "doscientos"
                        End If

                    Case "3"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "trescientos " & lcRetorno
                        Else
                            lcRetorno = "trescientos"
                        End If

                    Case "4"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "cuatrocientos " & lcRetorno
                        Else
                            lcRetorno = "cuatrocientos"
                        End If

                    Case "5"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "quinientos " & lcRetorno
                        Else
                            lcRetorno = "quinientos"
                        End If

                    Case "6"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "seiscientos " & lcRetorno
                        Else
                            lcRetorno = "seiscientos"
                        End If

                    Case "7"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "setecientos " & lcRetorno
                        Else
                            lcRetorno = "setecientos"
                        End If

                    Case "8"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "ochocientos " & lcRetorno
                        Else
                            lcRetorno = "ochocientos"
                        End If

                    Case "9"
                        If llTieneUnidad Or llTieneDecena Then
                            lcRetorno = "novecientos " & lcRetorno
                        Else
                            lcRetorno = "novecientos"
                        End If

                End Select

                ' Only an integer read in mode 1 gets "cero" for zero, and "uno" for a trailing
                ' "un" when the singular currency word is empty. So 21 alone reads "veintiuno",
                ' but before a currency word it stays "veintiun".
                If xInternal = 1 Then
                    If Val(lcNumero) = 0 Then lcRetorno = "cero"
                    If Right(lcRetorno, 2) = "un" And Len(TipoCambioSingular) = 0 Then lcRetorno = lcRetorno & "o"
                End If

            Else

                'Aqui lee los numeros mayores de 999, va de 3 en 3
                Dim NaN As Integer = -1, Counter As Integer = 1

                ' Groups are read from least to most significant, and each result is prepended to
                ' lcRetorno. NaN counts the position from the right: 0 units, 1 thousands, 2
                ' millions, 3 thousands of millions, 4 billions, and so on.
                For i = UBound(NumeroArray) To 0 Step -1
                    NaN += 1
                    ' Each group is spelled in mode 2, so it carries no currency, "uno" or "cero".
                    ' An all-zero group such as "000" comes back empty.
                    lcNumeroAl = f_strNumeroPalabra(NumeroArray(i), "", "", xInternal:=2)

                    ' Only the lowest group can end in "uno", and only when both currency words
                    ' are empty. So 2001 with no currency reads "dos mil uno".
                    If NaN = 0 And Right(lcNumeroAl, 2) = "un" And TipoCambioSingular + TipoCambioPlural = "" Then lcNumeroAl = lcNumeroAl & "o"

                    n = lcNumeroAl

                    ' The suffix table starts with " mil " and then alternates singular and plural
                    ' scale words up to vigintillón. Each entry keeps its surrounding spaces, so
                    ' words can be joined without extra separators. The table has 41 entries, so
                    ' the highest position NaN can use is 40.
                    NumeroArrayAl = Split(" mil , millón , millones , billón , billones , trillón , trillones , cuatrillón , cuatrillones , quintillón , quintillones , sextillón , sextillones , septillón , septillones , octillón , octillones , nonillón , nonillones , decillón , decillones , undecillón , undecillones , duodecillón , duodecillones , tredecillón , tredecillones , cuatordecillón , cuatordecillones , quindecillón , quindecillones , sexdecillón , sexdecillones , septendecillón , septendecillones , octodecillón , octodecillones , novendecillón , novendecillones , vigintillón , vigintillones ", ",")

                    ' Beyond the table (more than 41 groups, i.e. over 123 digits) the call
                    ' returns "?" at once. It skips the trim and the currency word.
                    If NaN > UBound(NumeroArrayAl) Then lcNumeroAl = "?" : GoTo Lbl

                    ' Odd positions are thousands of the scale below them. Position 1 takes " mil
                    ' " alone, while position 3 takes " mil " with " millones " held in lcDecena.
                    ' Even positions above zero take the singular and plural of their own scale,
                    ' so position 2 holds " millón " and " millones ". Here lcCentena and lcDecena
                    ' are reused as suffix holders.
                    If NaN Mod 2 > 0 Then
                        lcCentena = NumeroArrayAl(0)
                        lcDecena = NumeroArrayAl(NaN - 1)
                    ElseIf NaN > 0 Then
                        lcCentena = NumeroArrayAl(NaN - 1)
                        lcDecena = NumeroArrayAl(NaN)
                    Else
                        lcCentena = ""
                        lcDecena = ""
                    End If

                    ' At even positions, a group of exactly "un" takes the singular, giving "un
                    ' millón ". Any other non-empty group takes the plural, giving for example
                    ' "dos millones ". An empty group adds no suffix.
                    Select Case NaN Mod 2
                        Case 0
                            If n = "un" Then
                                n = n & lcCentena
                            Else
                                n = n & IIf(lcNumeroAl = "", "", lcDecena)
                            End If

                        Case 1
                            ' At odd positions "un" is dropped, so 1000 reads "mil" and not "un
                            ' mil". A non-empty group then gets " mil ".
                            If n = "un" Then n = ""
                            n = n & IIf(lcNumeroAl = "", "", lcCentena)

                            ' The plural scale word is added here when two things hold: the
                            ' leftmost group sits at a thousands-of-a-scale position (3, 5, ...),
                            ' and that word has not appeared yet. For 5000000000 the millions
                            ' group is empty, so this step turns "cinco mil " into "cinco mil
                            ' millones ".
                            If i = 0 And NaN > 1 Then
                                If InStr(1, lcRetorno, lcDecena, vbTextCompare) = 0 Then
                                    n = n & Mid(lcDecena, 2)
                                End If
                            End If
                    End Select

                    lcRetorno = n & lcRetorno

                    ' "de" is added only while the text built so far ends in the millions word,
                    ' that is, when every lower group is zero. So 2000000 reads "dos millones de",
                    ' ready for a following currency word, while 2500000 reads "dos millones
                    ' quinientos mil".
                    If Right(lcRetorno, 9) = "millones " Or Right(lcRetorno, 7) = "millón " Then
                        lcRetorno = lcRetorno & "de"
                    End If

                Next i

            End If

        End If

        ' Mode 1 ends with the currency word, which is singular only when the digits format as 1.
        ' For the cents call with "05" the value is 5, so the plural "centésimos" is used.
        If xInternal = 1 Then
            lcRetorno = lcRetorno & Space(1) & IIf(Format(lcNumero, "#0") = "1", TipoCambioSingular, TipoCambioPlural)
        End If

        ' Trimming removes the spaces left at the ends by the suffix table and by the token loop.
        lcNumeroAl = Trim(lcRetorno)

' The "?" branch jumps here with lcNumeroAl already set.
Lbl:

        Return lcNumeroAl
    End Function

    ''' <summary>
    ''' Enables each control passed in and paints it with the normal window background; Des does the
    ''' reverse. The objects are late-bound. On Error Resume Next skips any argument that lacks
    ''' BackColor or Enabled, so one bad argument does not stop the rest.
    ''' </summary>
    Friend Sub Act(ParamArray Objeto() As Object)
        On Error Resume Next 'Es necesario tal lína ya que dependiendo del objeto a habilitar(Objetos que según algunas 
        ''condiciones se deshabiliten al desactivar Buz) puede generar errores tales como:
        'Variable no definida Mnu_Buz, que no se encuentra en el archivo de menus, en tales casos no puede generar error 
        'al hablitar el objeto.

        If UBound(Objeto) < 0 Then Exit Sub
        For vIntContador As Integer = 0 To UBound(Objeto)
            Objeto(vIntContador).backcolor = SystemColors.Window
            Objeto(vIntContador).enabled = True
        Next vIntContador
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Disables each control passed in and paints it with the control-face colour, so it looks
    ''' read-only. Errors from objects without these properties are ignored and the loop carries on.
    ''' </summary>
    Friend Sub Des(ParamArray Objeto() As Object)
        On Error Resume Next 'Es necesario tal lína ya que dependiendo del objeto a deshabilitar(Objetos que según algunas 
        ''condiciones se deshabiliten al desactivar Buz) puede generar errores tales como:
        'Variable no definida Mnu_Buz, que no se encuentra en el archivo de menus, en tales casos no puede generar error 
        'al deshablitar el objeto

        If UBound(Objeto) < 0 Then Exit Sub
        For vIntContador As Integer = 0 To UBound(Objeto)
            Objeto(vIntContador).backcolor = SystemColors.Control
            Objeto(vIntContador).enabled = False
        Next vIntContador
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Enables or disables one TextBox and sets its background to match. The sentinel "Vacio" means
    ''' "leave the text as it is", so the literal text Vacio can never be assigned through these
    ''' parameters. ObjetoEnfocar gets focus only when it is enabled, because a disabled control
    ''' cannot take focus.
    ''' </summary>
    Friend Sub ActDes(TextBox As TextBox, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing, Optional ValorActivar As String = "Vacio", Optional ValorDesactivar As String = "Vacio")
        TextBox.Enabled = Activar

        If Activar = True Then
            TextBox.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then TextBox.Text = ValorActivar
        Else
            TextBox.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then TextBox.Text = ValorDesactivar
        End If

        If ObjetoEnfocar IsNot Nothing Then
            If ObjetoEnfocar.Enabled = True Then ObjetoEnfocar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same contract as the TextBox overload, for a NumericUpDown. The sentinel values are written
    ''' through Text, not Value.
    ''' </summary>
    Friend Sub ActDes(NumericUpDown As NumericUpDown, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing, Optional ValorActivar As String = "Vacio", Optional ValorDesactivar As String = "Vacio")
        NumericUpDown.Enabled = Activar

        If Activar = True Then
            NumericUpDown.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then NumericUpDown.Text = ValorActivar
        Else
            NumericUpDown.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then NumericUpDown.Text = ValorDesactivar
        End If

        If ObjetoEnfocar IsNot Nothing Then
            If ObjetoEnfocar.Enabled = True Then ObjetoEnfocar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same contract as the TextBox overload, applied to a MaskedTextBox.
    ''' </summary>
    Friend Sub ActDes(MaskTextBox As MaskedTextBox, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing, Optional ValorActivar As String = "Vacio", Optional ValorDesactivar As String = "Vacio")
        MaskTextBox.Enabled = Activar

        If Activar = True Then
            MaskTextBox.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then MaskTextBox.Text = ValorActivar
        Else
            MaskTextBox.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then MaskTextBox.Text = ValorDesactivar
        End If

        If ObjetoEnfocar IsNot Nothing Then
            If ObjetoEnfocar.Enabled = True Then ObjetoEnfocar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' For a ComboBox the sentinel is -2, because -1 is a legal index that clears the selection.
    ''' Pass -1 to empty the combo when it is enabled or disabled.
    ''' </summary>
    Friend Sub ActDes(ComboBox As ComboBox, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing, Optional SelectedIndexActivar As Integer = -2, Optional SelectedIndexDesactivar As Integer = -2)
        ComboBox.Enabled = Activar

        If Activar = True Then
            ComboBox.BackColor = SystemColors.Window
            If SelectedIndexActivar <> -2 Then ComboBox.SelectedIndex = SelectedIndexActivar
        ElseIf Activar = False Then
            ComboBox.BackColor = SystemColors.Control
            If SelectedIndexDesactivar <> -2 Then ComboBox.SelectedIndex = SelectedIndexDesactivar
        End If

        If ObjetoEnfocar IsNot Nothing Then
            If ObjetoEnfocar.Enabled = True Then ObjetoEnfocar.Focus()
        End If

        ' An editable DropDown combo can keep typed text while no item is selected. Clearing Text
        ' here keeps the display consistent with a -1 selection. DropDownList combos are left
        ' alone, since their text always follows the selection.
        If ComboBox.SelectedIndex = -1 And ComboBox.DropDownStyle = ComboBoxStyle.DropDown Then ComboBox.Text = ""
    End Sub

    ''' <summary>
    ''' The ListBox version changes only the enabled state, the background and the optional focus.
    ''' It does not change any value.
    ''' </summary>
    Friend Sub ActDes(ListBox As ListBox, Activar As Boolean, Optional ObjetoEnfocar As Object = Nothing)
        ListBox.Enabled = Activar

        If Activar = True Then
            ListBox.BackColor = SystemColors.Window
        Else
            ListBox.BackColor = SystemColors.Control
        End If

        If ObjetoEnfocar IsNot Nothing Then
            If ObjetoEnfocar.Enabled = True Then ObjetoEnfocar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reports the pending VB runtime error, if any, left by code running under On Error Resume
    ''' Next. It first resets the wait cursor. It shows Mensaje when given, or the runtime
    ''' description otherwise, and returns True only when Err.Number was non-zero. Err is cleared on
    ''' both paths, so the next check starts clean. g_strApp supplies the dialog title.
    ''' </summary>
    Friend Function f_blnError(Optional ByRef Mensaje As String = "") As Boolean
        Cursor.Current = Cursors.Default

        If Err.Number <> 0 Then
            If Mensaje <> "" Then
                MsgBox(Mensaje, vbInformation, g_strApp)
            Else
                MsgBox(Err.Description, vbInformation, g_strApp)
            End If

            f_blnError = True
        End If

        Err.Clear()
    End Function

    ''' <summary>
    ''' Keystroke filter: returns the key code when it appears in sCadena, otherwise 0. Backspace
    ''' (8) and Enter (13) are always allowed. Because sCadena is ByRef, the caller's variable keeps
    ''' the two appended characters after the call.
    ''' </summary>
    Friend Function DP(ByRef sCadena As String, ByRef KeyChar As Short) As Short
        sCadena = sCadena & Chr(8) & Chr(13)

        If InStr(1, sCadena, Chr(KeyChar), vbBinaryCompare) Then
            Return KeyChar
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same filter with a fixed set: Spanish letters, accented and umlauted vowels, parentheses,
    ''' ordinal, superscript and fraction signs, and the space.
    ''' </summary>
    Friend Function Letra(ByRef KeyChar As Short) As Short
        Dim sCadena As String
        sCadena = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyzáéíóúäëïöüÁÉÍÓÚÄËÏÖÜ()ºª¹²³½¼¾ "
        sCadena = sCadena & Chr(8) & Chr(13)

        If InStr(1, sCadena, Chr(KeyChar), vbBinaryCompare) Then
            Return KeyChar
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Left-pads the TextBox text with zeros up to Longitud, changing the control itself. "42" with
    ''' Longitud 5 runs the loop for lengths 2, 3 and 4 and ends as "00042". Text already at or
    ''' beyond Longitud is returned unchanged.
    ''' </summary>
    Friend Function CC(ByRef Txt As TextBox, ByRef Longitud As Integer) As String
        Dim ContDigitos As Integer

        For ContDigitos = Len(Txt.Text) To Longitud - 1
            Txt.Text = "0" & Txt.Text
        Next ContDigitos

        Return Txt.Text
    End Function

    ''' <summary>
    ''' Maps 1 to 12 to the Spanish month name. Any other value returns an empty string.
    ''' </summary>
    Public Function f_strMes(ByRef Mes As Byte) As String
        Dim StrMes As String = ""

        Select Case Mes
            Case 12 : StrMes = "Diciembre"
            Case 11 : StrMes = "Noviembre"
            Case 10 : StrMes = "Octubre"
            Case 9 : StrMes = "Septiembre"
            Case 8 : StrMes = "Agosto"
            Case 7 : StrMes = "Julio"
            Case 6 : StrMes = "Junio"
            Case 5 : StrMes = "Mayo"
            Case 4 : StrMes = "Abril"
            Case 3 : StrMes = "Marzo"
            Case 2 : StrMes = "Febrero"
            Case 1 : StrMes = "Enero"
        End Select

        Return StrMes
    End Function

    ''' <summary>
    ''' DBNull from a data row becomes "". Any other value is converted to String implicitly.
    ''' </summary>
    Friend Function f_strNulo(ByRef Registro As Object) As String
        Dim strTmp As String = ""

        If Not IsDBNull(Registro) Then
            strTmp = Registro
        End If

        Return strTmp
    End Function

    ''' <summary>
    ''' DBNull becomes 0, because the function then ends without a Return and a Long function yields
    ''' its default.
    ''' </summary>
    Friend Function f_lngNulo(ByRef Registro As Object) As Long

        If Not IsDBNull(Registro) Then
            Return Registro
        End If
    End Function

    ''' <summary>
    ''' Key filter for a grid cell editor, reached late-bound through EditText and EditSelText.
    ''' Digits, Enter, Backspace and the current decimal separator pass. A second separator in the
    ''' cell is refused.
    ''' </summary>
    Friend Function PFGrid(ByRef dgv As Object, ByRef KeyChar As Short) As Short
        Dim SCadena As String
        Dim vcDec As String

        SCadena = "0123456789" & Chr(13) & Chr(8)

        ' Detects the current decimal separator. CDbl parses "1.1" with the thread culture, Str
        ' writes the result back with a dot, and Val reads it without regard to culture. Under a
        ' dot culture the result is 1.1. Under es-CO, where the dot is the group separator, CDbl
        ' gives 11 and the test fails, so the comma is chosen.
        If Val(Str(CDbl("1.1"))) = 1.1 Then
            vcDec = "."  'punto decimal
        Else
            vcDec = ","  'coma decimal
        End If

        ' Either separator key is mapped to the culture's separator, so pressing "." or "," both
        ' insert the one the culture uses.
        If vcDec = "," And KeyChar = Asc(".") Then KeyChar = Asc(",")
        If vcDec = "." And KeyChar = Asc(",") Then KeyChar = Asc(".")

        SCadena = SCadena + vcDec

        If InStr(1, SCadena, Chr(KeyChar), vbBinaryCompare) Then
            ' When all the cell text is selected, the keystroke replaces it, so a separator is
            ' accepted even if the old text had one. Otherwise, a separator already present blocks
            ' another one. False converts to 0, the same rejection value used below.
            If dgv.EditSelText = dgv.EditText Then
                Return KeyChar
            ElseIf Not InStr(1, dgv.EditText, vcDec, vbBinaryCompare) = 0 And KeyChar = Asc(vcDec) Then
                Return False
            Else
                Return KeyChar
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pads Cadena with zeros up to Longitud, counting the trimmed length and re-trimming on each
    ''' pass. So " 7" with Longitud 3 becomes "007". Cadena is ByRef, so the caller's variable
    ''' changes too. When no padding is needed, Cadena is returned untouched, spaces included.
    ''' </summary>
    Public Function f_strCompletarCeros(ByRef Cadena As String, ByRef Longitud As Byte) As String
        Dim iContador As Integer

        For iContador = 1 To Longitud - Len(Trim(Cadena))
            Cadena = Trim("0") & Trim(Cadena)
        Next

        Return Cadena
    End Function

    ''' <summary>
    ''' Selects the first item whose display text equals CadenaBuscar, ignoring case, and returns
    ''' its index. With no match, or with an empty list, the selection is cleared and -1 is
    ''' returned, so the caller can rely on the result alone.
    ''' </summary>
    Friend Function f_intEncontrarCombo(Combo As ComboBox, CadenaBuscar As String) As Integer
        Dim vIntPosicion As Integer
        Dim vblnEncontrado As Boolean = False

        With Combo
            For vIntPosicion = 0 To .Items.Count - 1
                If .Items.Item(vIntPosicion).ToString.ToUpper = CadenaBuscar.ToUpper Then
                    .SelectedIndex = vIntPosicion
                    vblnEncontrado = True
                    Exit For
                End If
            Next
        End With

        If vblnEncontrado Then
            Return Combo.SelectedIndex
        Else
            Combo.SelectedIndex = -1
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Same search, but compared against each item's ItemData (NumeroItemData 0) or ItemData1
    ''' (NumeroItemData 1) value. Any other NumeroItemData matches nothing and returns -1 after
    ''' clearing the selection.
    ''' </summary>
    Friend Function f_intEncontrarCombo(Combo As ComboBox, CadenaBuscar As String, NumeroItemData As Integer) As Integer
        'NumeroItemData es igual a 0 para buscar en ItemData
        'NumeroItemData es igual a 1 para buscar en ItemData1

        Dim vIntPosicion As Integer
        Dim vblnEncontrado As Boolean = False

        With Combo
            For vIntPosicion = 0 To .Items.Count - 1
                If NumeroItemData = 0 Then
                    If ItemData(Combo, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = vIntPosicion
                        vblnEncontrado = True
                        Exit For
                    End If
                ElseIf NumeroItemData = 1 Then
                    If ItemData1(Combo, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = vIntPosicion
                        vblnEncontrado = True
                        Exit For
                    End If
                End If
            Next
        End With

        If vblnEncontrado Then
            Return Combo.SelectedIndex
        Else
            Combo.SelectedIndex = -1
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Integer keystroke filter: digits, Backspace, Enter and CaracteresAdicionales pass. A
    ''' rejected key falls through to the default Char. That null character is what the KeyPress
    ''' handlers write back in place of the typed key.
    ''' </summary>
    Friend Function Entero(KeyChar As Char, Optional CaracteresAdicionales As String = "") As Char
        Dim sCadena As String
        sCadena = "0123456789" & Chr(8) & Chr(13) & CaracteresAdicionales

        If InStr(1, sCadena, KeyChar, vbBinaryCompare) Then
            Return KeyChar
        Else
            KeyChar = Nothing
        End If
    End Function

    ''' <summary>
    ''' Decimal keystroke filter for TextBox-like controls. It uses the same separator detection and
    ''' remapping as PFGrid, but reads SelectedText and Text. Rejected keys return a null character.
    ''' </summary>
    Friend Function PF(ByRef Objeto As Object, ByRef KeyChar As Char) As Char
        Dim SCadena As String
        Dim vcDec As Char
        SCadena = "0123456789" & Chr(13) & Chr(8)

        If Val(Str(CDbl("1.1"))) = 1.1 Then
            vcDec = "." 'punto decimal
        Else
            vcDec = "," 'coma decimal
        End If

        If vcDec = "," And KeyChar = "." Then KeyChar = ","
        If vcDec = "." And KeyChar = "," Then KeyChar = "."
        SCadena = SCadena & vcDec

        If InStr(1, SCadena, KeyChar) Then
            ' If the whole text is selected, typing replaces it, so a separator is allowed even
            ' when the current text already contains one.
            If Objeto.SelectedText = Objeto.text Then
                Return KeyChar
            ElseIf Not InStr(1, Objeto.Text, vcDec, vbBinaryCompare) = 0 And KeyChar = vcDec Then
                Return Nothing
            Else
                Return KeyChar
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Moves focus to Enfocar when Enter is pressed. With Vacio True, Enter always advances.
    ''' Otherwise the field must hold non-blank text and AutoTab must be True, which keeps the user
    ''' on a required field until something is typed.
    ''' </summary>
    Public Sub EC(ByRef Objeto As Object, KeyChar As Char, Enfocar As Object, Optional ByRef Vacio As Boolean = False, Optional ByRef AutoTab As Boolean = True)
        If Vacio = True And Asc(KeyChar) = 13 Then
            Enfocar.Focus()
            Exit Sub
        End If

        If Trim(Objeto.text) <> "" And Asc(KeyChar) = 13 And AutoTab = True Then
            Enfocar.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the overload above, but it advances by sending a Tab key, so the form's tab
    ''' order decides where focus goes. Calls such as EC(sender, key, False) bind to this overload,
    ''' because False matches the Boolean parameter exactly.
    ''' </summary>
    Public Sub EC(ByRef Objeto As Object, KeyChar As Char, Optional ByRef Vacio As Boolean = False, Optional ByRef AutoTab As Boolean = True)
        If Vacio = True And Asc(KeyChar) = 13 Then
            SendKeys.Send("{tab}")
            Exit Sub
        End If

        If Trim(Objeto.text) <> "" And Asc(KeyChar) = 13 And AutoTab = True Then
            SendKeys.Send("{tab}")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Highlights a control on entry: selects all its text and paints the info background. Disabled
    ''' controls are skipped, so the highlight never makes them look editable. Errors from objects
    ''' without SelectAll or colour properties are ignored.
    ''' </summary>
    Friend Sub GotFocus(ByRef Objeto As Object)
        On Error Resume Next

        If Not Objeto.Enabled Then Exit Sub  'Evita que el campo se habilite por la defición del GotFocus

        Objeto.selectall()

        With Objeto
            .BackColor = SystemColors.Info
            .ForeColor = SystemColors.WindowText
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Wrapper with the event-handler signature, so the helper can be attached with AddHandler
    ''' ctl.GotFocus, AddressOf GotFocus.
    ''' </summary>
    Public Sub GotFocus(sender As Object, e As System.EventArgs)
        Call GotFocus(sender)
    End Sub

    ''' <summary>
    ''' Checks a radio button or check box as soon as it gains focus, for example when the user tabs
    ''' onto it.
    ''' </summary>
    Friend Sub GotfocusChecked(sender As Object, e As System.EventArgs)
        sender.Checked = True
    End Sub

    ''' <summary>
    ''' Undoes the GotFocus highlight and trims the text. The window background is restored only if
    ''' the control is enabled; a disabled control keeps its grey. The selection is cleared and
    ''' late-bound errors are ignored.
    ''' </summary>
    Friend Sub LostFocus(ByRef Objeto As Object)
        On Error Resume Next
        Dim m_campo As Object

        m_campo = Objeto
        With m_campo
            .ForeColor = SystemColors.WindowText
            .BackColor = IIf(Objeto.Enabled = True, SystemColors.Window, Objeto.BackColor)
            .Text = Trim(m_campo.Text)
            .Selectionlength = 0
        End With

        m_campo = Nothing
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Event-handler wrapper for the LostFocus routine above.
    ''' </summary>
    Public Sub LostFocus(sender As Object, e As System.EventArgs)
        Call LostFocus(sender)
    End Sub

    ''' <summary>
    ''' After the normal cleanup, text that is not numeric, including empty text, is replaced with
    ''' 0, so later arithmetic never sees a blank field.
    ''' </summary>
    Public Sub LostFocus0(sender As Object, e As System.EventArgs)
        Call LostFocus(sender)

        'Se utiliza cuando es un TexBox
        If Not IsNumeric(sender.Text) Then sender.Text = 0
    End Sub
    '"Requerido" se utiliza para validar que el campo se debe de diligenciar.
    Public Sub EnteroRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' The filtered key goes back into e.KeyChar before EC runs, so a rejected key is already
        ' null when EC checks for Enter. Passing False makes the field required: Enter moves on
        ' only when text is present.
        e.KeyChar = Entero(e.KeyChar)
        EC(sender, e.KeyChar, False)
    End Sub
    'No "Requerido" se utiliza para validar que el campo NO se debe de diligenciar
    Public Sub EnteroNoRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Same filter, but Vacio True lets Enter move on even from an empty field.
        e.KeyChar = Entero(e.KeyChar)
        EC(sender, e.KeyChar, True)
    End Sub

    Public Sub pfRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Decimal version of the required handler: PF filters the key, then Enter tabs onward only
        ' from a non-blank field.
        e.KeyChar = PF(sender, e.KeyChar)
        EC(sender, e.KeyChar, False)
    End Sub

    Public Sub pfNoRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Decimal version for an optional field: Enter always tabs onward.
        e.KeyChar = PF(sender, e.KeyChar)
        EC(sender, e.KeyChar, True)
    End Sub

    Public Sub FechaRequerida(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter tabs onward only when the text parses as a date under the thread culture;
        ' otherwise focus stays where it is.
        If IsDate(sender.Text) And Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Public Sub FechaNoRequerida(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter always tabs onward, whatever the text.
        If Asc(e.KeyChar) = 13 Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    Public Sub TextoRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' EC must see the real Enter key before it is replaced here. The Enter is then swallowed,
        ' so it is not passed on to the text box.
        EC(sender, e.KeyChar, False)
        e.KeyChar = IIf(e.KeyChar = vbCr, Nothing, e.KeyChar)
    End Sub

    Public Sub TextoNoRequerido(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        ' Optional text field: Enter always tabs onward, then is swallowed as in the required
        ' version.
        EC(sender, e.KeyChar, True)
        e.KeyChar = IIf(e.KeyChar = vbCr, Nothing, e.KeyChar)
    End Sub

    Public Sub TextoRequerido(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' KeyDown variant. Keys.Enter has the value 13, so Chr(e.KeyCode) gives the same carriage
        ' return that EC tests for.
        EC(sender, Chr(e.KeyCode), False)
    End Sub

    Public Sub TextoNoRequerido(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        EC(sender, Chr(e.KeyCode), True)
    End Sub

    ''' <summary>
    ''' Generic handler that turns Enter into a Tab key.
    ''' </summary>
    Public Sub KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{tab}")
        End If
    End Sub

    ''' <summary>
    ''' KeyDown counterpart of the handler above.
    ''' </summary>
    Public Sub KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{tab}")
    End Sub

    ''' <summary>
    ''' Reads the late-bound ItemData property of the selected item, so the items must expose that
    ''' property. With nothing selected, SelectedIndex is -1 and the Items indexer throws. The
    ''' overloads below differ only in control type, in where the index comes from, and in which
    ''' property they read (ItemData or ItemData1).
    ''' </summary>
    Friend Function ItemData(ByRef ComboBox As ComboBox) As String
        Return ComboBox.Items(ComboBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef ComboBox As ComboBox, Indice As Integer) As String
        Return ComboBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData(ByRef ComboBox As SySComboBox) As String
        Return ComboBox.Items(ComboBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef ComboBox As SySComboBox, Indice As Integer) As String
        Return ComboBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData1(ByRef ComboBox As ComboBox) As String
        Return ComboBox.Items(ComboBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef ComboBox As ComboBox, Indice As Integer) As String
        Return ComboBox.Items(Indice).ItemData1
    End Function

    Friend Function ItemData1(ByRef ComboBox As SySComboBox) As String
        Return ComboBox.Items(ComboBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef ComboBox As SySComboBox, Indice As Integer) As String
        Return ComboBox.Items(Indice).ItemData1
    End Function

    Friend Function ItemData(ByRef ListBox As ListBox) As String
        Return ListBox.Items(ListBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef ListBox As ListBox, Indice As Integer) As String
        Return ListBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData(ByRef ListBox As SySListBox) As String
        Return ListBox.Items(ListBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef ListBox As SySListBox, Indice As Integer) As String
        Return ListBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData1(ByRef ListBox As ListBox) As String
        Return ListBox.Items(ListBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef ListBox As ListBox, Indice As Integer) As String
        Return ListBox.Items(Indice).ItemData1
    End Function

    Friend Function ItemData1(ByRef ListBox As SySListBox) As String
        Return ListBox.Items(ListBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef ListBox As SySListBox, Indice As Integer) As String
        Return ListBox.Items(Indice).ItemData1
    End Function

    Friend Function ItemData(ByRef CheckedListBox As CheckedListBox) As String
        Return CheckedListBox.Items(CheckedListBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef CheckedListBox As CheckedListBox, Indice As Integer) As String
        Return CheckedListBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData(ByRef CheckedListBox As SySCheckedListBox) As String
        Return CheckedListBox.Items(CheckedListBox.SelectedIndex).ItemData
    End Function

    Friend Function ItemData(ByRef CheckedListBox As SySCheckedListBox, Indice As Integer) As String
        Return CheckedListBox.Items(Indice).ItemData
    End Function

    Friend Function ItemData1(ByRef CheckedListBox As CheckedListBox) As String
        Return CheckedListBox.Items(CheckedListBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef CheckedListBox As CheckedListBox, Indice As Integer) As String
        Return CheckedListBox.Items(Indice).ItemData1
    End Function

    Friend Function ItemData1(ByRef CheckedListBox As SySCheckedListBox) As String
        Return CheckedListBox.Items(CheckedListBox.SelectedIndex).ItemData1
    End Function

    Friend Function ItemData1(ByRef CheckedListBox As SySCheckedListBox, Indice As Integer) As String
        Return CheckedListBox.Items(Indice).ItemData1
    End Function

    ''' <summary>
    ''' Parses "H:mm" or "HH:mm" into total minutes. The last two characters are the minutes and
    ''' everything before the colon is the hours. "08:30" gives 8*60 + 30 = 510, "45" gives 45, and
    ''' an empty string returns 0.
    ''' </summary>
    Public Function f_lngMinuto(strHora As String) As Long
        Dim vbyteMinuto As Byte
        Dim vlngHoraMinuto As Long

        If strHora = "" Then Exit Function
        vbyteMinuto = Right(strHora, 2)

        If Len(strHora) > 2 Then
            ' Len - 3 drops the colon and the two minute digits, so "123:05" yields 123 hours.
            vlngHoraMinuto = Val(Strings.Left(strHora, Len(strHora) - 3)) * 60
        End If

        Return vlngHoraMinuto + vbyteMinuto
    End Function

    ''' <summary>
    ''' Formats a minute count as hours and minutes, padding each to two digits when below 10. 510
    ''' gives "08:30" and 65 gives "01:05". Hours do not wrap at 24, so 1500 gives "25:00".
    ''' </summary>
    Public Function f_strHora(lngMinuto As Long) As String
        Dim vintHora As Long
        Dim vintMinuto As Long
        Dim vstrRetorno As String
        vintHora = lngMinuto \ 60
        ' The minutes come from the fractional part of the hour. For 485: 485/60 = 8.0833, minus 8
        ' gives 0.0833, times 60 gives about 5. Assigning to Long rounds away the small
        ' floating-point error.
        vintMinuto = (lngMinuto / 60 - lngMinuto \ 60) * 60 'Decimales minutos

        If vintMinuto = 0 Then
            vstrRetorno = IIf(vintHora < 10, "0" & vintHora, vintHora) & ":00"
        ElseIf vintMinuto < 10 Then
            vstrRetorno = IIf(vintHora < 10, "0" & vintHora, vintHora) & ":0" & vintMinuto
        Else
            vstrRetorno = IIf(vintHora < 10, "0" & vintHora, vintHora) & ":" & vintMinuto
        End If

        Return vstrRetorno
    End Function

    ''' <summary>
    ''' Formats the time part of a Date. HoraSinAMPM gives a 24-hour "HH:mm", and HoraAMPM gives a
    ''' 12-hour clock with AM or PM. Any other Tipo returns an empty string.
    ''' </summary>
    Friend Function f_strHora(Hora As Date, Tipo As TipoHora) As String
        Dim Retornar As Object = "", vstrHora, vstrAMPM As Object
        Dim vstrMinuto As String = ""

        vstrHora = ""
        vstrAMPM = ""
        vstrMinuto = Hora.Minute.ToString
        vstrHora = Hora.Hour.ToString

        If Tipo = TipoHora.HoraSinAMPM Then
            Retornar = Format(Hora, "HH:mm")
        ElseIf Tipo = TipoHora.HoraAMPM Then
            If Hora.Hour >= 12 Then
                vstrAMPM = "PM"
            Else
                vstrAMPM = "AM"
            End If

            ' Hour 0 becomes 12 and afternoon hours drop by 12, so 00:30 reads "12:30 AM" and
            ' 13:05 reads "01:05 PM". Hour 12 stays 12 and gets PM.
            If vstrHora = "0" Then vstrHora = "12"
            If Val(vstrHora) > 12 Then vstrHora = Val(vstrHora) - 12
            If Val(vstrHora) >= 1 And Val(vstrHora) < 10 Then vstrHora = "0" & vstrHora
            If vstrMinuto < 10 Then vstrMinuto = "0" & vstrMinuto
            Retornar = vstrHora & ":" & vstrMinuto & " " & vstrAMPM
        End If

        Return CStr(Retornar)
    End Function

    ''' <summary>
    ''' Convierte el valor booleado Valor en un tipo valor Checked
    ''' </summary>
    ''' <param name="Valor">El valor booleado que se desea convertir a Checked</param>
    Public Function f_CheckState(Valor As Boolean) As CheckState
        If Valor Then
            Return CheckState.Checked
        Else
            Return CheckState.Unchecked
        End If
    End Function

    ''' <summary>
    ''' Returns one of two caller-supplied strings depending on the box's state. Indeterminate
    ''' counts as unchecked.
    ''' </summary>
    Friend Function f_CheckState(chk As CheckBox, RetornarChecked As String, RetornasUnChecked As String) As String
        If chk.CheckState = CheckState.Checked Then
            Return RetornarChecked
        Else
            Return RetornasUnChecked
        End If
    End Function

    ''' <summary>
    ''' Hashes the UTF-8 bytes of str with MD5 and returns 32 lowercase hex characters. Each byte is
    ''' written with "x" and padded, so 10 becomes "0a" and the length stays fixed. That length
    ''' matches the varchar(32) columns that Expiracion creates.
    ''' </summary>
    Public Function MD5(str As String) As String
        Dim vBytes() As Byte, hash() As Byte, s As String = "", MD5Obj As MD5CryptoServiceProvider, i As Integer
        MD5Obj = New MD5CryptoServiceProvider
        vBytes = System.Text.Encoding.UTF8.GetBytes(str)
        hash = MD5Obj.ComputeHash(vBytes)
        MD5Obj.Clear()

        For i = 0 To hash.Length - 1
            s &= hash(i).ToString("x").PadLeft(2, "0")
        Next

        Return s
    End Function
    ''' <summary>
    ''' Retorna Cero si el dato es DbNull
    ''' </summary>
    ''' <param name="Registro">el objeto numerico a evaluar </param>
    ''' <returns>Retorna Cero si el dato es DbNull de lo contrario retorna el dato sin modificar</returns>
    Friend Function f_dblNulo(ByRef Registro As Object) As Double
        ' Any non-DBNull value is converted to Double implicitly. For DBNull the function ends
        ' without a Return and yields 0.
        If Not IsDBNull(Registro) Then
            Return Registro
        End If
    End Function

    ''' <summary>
    ''' Object overload: DBNull gives 0 and anything else is converted to Double implicitly. A
    ''' Nothing value, such as an unset grid cell, also yields 0.
    ''' </summary>
    Friend Function f_Val(Objeto As Object) As Double
        If Not IsDBNull(Objeto) Then
            Return Objeto
        End If
    End Function

    ''' <summary>
    ''' String overload: Nothing, empty or non-numeric text gives 0. Otherwise Str turns the value
    ''' into dot-decimal text, which Val reads back as a Double.
    ''' </summary>
    Friend Function f_Val(Cadena As String) As Double
        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0
        Else
            Return Val(Str(Cadena))
        End If
    End Function

    ''' <summary>
    ''' Scores a result against a target on a 0 to 10 scale, where higher is better. The score is
    ''' value*10/meta, rounded to one decimal and clamped. With meta "60", "45" scores 7.5 and "80"
    ''' scores 10.
    ''' </summary>
    Friend Function f_puntos(ByVal Cadena As String, meta As String) As Double
        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0
        Else
            f_puntos = f_Val(Cadena) * 10 / f_Val(meta)
            ' An exact "0" scores 0 directly; any other value is rounded to one decimal before the
            ' clamps.
            If Cadena = "0" Then f_puntos = 0 Else f_puntos = Math.Round(f_puntos, 1)
            If f_puntos > 10 Then f_puntos = 10
            If f_puntos < 0 Then f_puntos = 0
        End If
    End Function

    ''' <summary>
    ''' Scores a value where lower is better. At or below meta the score is 10, and it falls
    ''' linearly to 0 at three times meta. With meta 5 the zero point is 15, so 9 scores 10 - 90/15
    ''' = 4.0 and 20 clamps to 0.
    ''' </summary>
    Friend Function f_puntos1(ByVal Cadena As String, meta As String) As Double
        ' Minimo converts meta to Integer, so a fractional meta is rounded before it is tripled.
        Dim MayorRango As Integer = 1, Minimo As Integer = meta * 3, MaximoRango As Integer = 10

        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0
        Else
            f_puntos1 = MaximoRango - f_Val(Cadena) * MaximoRango / Minimo
            ' Cadena = 0 compares numerically, so "0" and "0.0" both score the full 10.
            If Cadena = 0 Then f_puntos1 = 10 Else f_puntos1 = Math.Round(f_puntos1, 1)
            If f_puntos1 > 10 Then f_puntos1 = 10
            If f_puntos1 < 0 Then f_puntos1 = 0
            ' This check runs last and overrides the clamps, so every value up to meta scores the
            ' full 10.
            If f_Val(Cadena) <= meta Then f_puntos1 = 10
        End If
    End Function

    ''' <summary>
    ''' Lower-is-better score on a fixed scale: 8 - 0.8 × value, rounded and clamped to 0 to 10. So
    ''' 2.5 scores 6.0, and 10 or more scores 0.
    ''' </summary>
    Friend Function f_puntos2(ByVal Cadena As String, meta As String) As Double
        Dim MayorRango As Integer = 1, Minimo As Integer = 10, MaximoRango As Integer = 8

        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0
        Else
            f_puntos2 = MaximoRango - f_Val(Cadena) * MaximoRango / Minimo
            ' A value of exactly zero is set to 10, above the 8 that the formula would give for
            ' it.
            If Cadena = 0 Then f_puntos2 = 10 Else f_puntos2 = Math.Round(f_puntos2, 1)
            If f_puntos2 > 10 Then f_puntos2 = 10
            If f_puntos2 < 0 Then f_puntos2 = 0
        End If
    End Function

    ''' <summary>
    ''' Stops the program unless the entity name is one of the fixed names listed. A match takes the
    ''' empty Then branch and returns normally. Otherwise the user sees a message, the shared
    ''' connection cn is closed, and End terminates the process at once.
    ''' </summary>
    Public Sub f_licencia(ByRef g_strNombreEntidad)
        If g_strNombreEntidad = "EMPRESA DE EJEMPLO" Or
            g_strNombreEntidad = "CLIENTE ALFA" Or
            g_strNombreEntidad = "CLIENTE BETA" Or
            g_strNombreEntidad = "CLIENTE GAMMA" Or
            g_strNombreEntidad = "CLIENTE DELTA" Or
            g_strNombreEntidad = "CLIENTE EPSILON" Or
            g_strNombreEntidad = "CLIENTE ZETA" Or
            g_strNombreEntidad = "CLIENTE ETA" Then

        Else
            MsgBox("Atención, Usted no está autorizado para usar este software." + vbNewLine + vbNewLine _
        + "Si desea adquirirlo comuníquese a los télefonos (000)0000000, Celular: 0000000000." + vbNewLine + vbNewLine _
        + "Página Web: www.proveedor.example.", vbInformation, g_strApp)

            cn.Close()
            End
        End If
    End Sub
    ''' <summary>
    ''' Función de Lenguaje Natural usade en Oracle para encerrar una fecha con comillas simples, con el fin de expresarle
    ''' a Oracle que se esta anunciando una fecha.
    ''' </summary>
    ''' <param name="Fecha">El contenedor de una fecha ya sea un control o una variable de fecha.</param>
    ''' <param name="blnIncluyeComilla">Si true(Valor por de blnINcluyeComilla) incluye la comilla simple.</param>
    ''' <returns>Retorna una cadena con una fecha con el formato "yyyyMMdd", si el objeto no es una fecha retorna la palabra
    ''' reservada NULL.</returns>
    ''' <remarks>La idea es usar está función junto con el SetDateFormat() de SQLSERVER a fin de que te de la opción de tener una 
    ''' misma estructura para todas las fechas, sin tener problemas con el formato de salida de las fecha con respecto 
    ''' al setting de windows.</remarks>
    Friend Function f_dtmFecha(Fecha As System.Object, Optional ByVal blnIncluyeComilla As Boolean = True) As String
        Dim strFechaSalida As String

        Try
            strFechaSalida = ""
            ' A Date value is read directly. Any other Fecha is read late-bound through .text, so
            ' only objects with a Text property get past this line. Anything else raises, and the
            ' Catch returns "NULL".
            If TypeOf Fecha Is Date Then
                ' A Date is turned into text with the thread culture and parsed again below, so
                ' both kinds of input go through the same IsDate and CDate path.
                strFechaSalida = CDate(Fecha).ToString
            Else
                If Fecha.text = "" Or Fecha.ToString.Length = 0 Or Fecha.ToString.ToUpper = "NULL" Then Return "NULL"
                strFechaSalida = Fecha.text
            End If

            ' Text that does not parse as a date under the current culture gives the unquoted word
            ' NULL, which can be spliced straight into SQL text.
            If Not IsDate(strFechaSalida) Then Return "NULL"

            If blnIncluyeComilla = True Then
                ' yyyyMMdd has no separators, so the server reads it the same way whatever the
                ' client's date settings. With the quotes added, it is ready to splice into a
                ' query.
                strFechaSalida = "'" & Format(CDate(strFechaSalida), "yyyyMMdd") & "'"
            Else
                strFechaSalida = Format(CDate(strFechaSalida), "yyyyMMdd")
            End If

            Return strFechaSalida
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function

    ''' <summary>
    ''' Formats a Double with a dot decimal and a leading zero. Str already uses a dot, but writes
    ''' 0.5 as " .5". The code below therefore adds 1, formats " 1.5", trims it and turns the first
    ''' "1" into "0", giving "0.5". The sign is handled separately: -0.25 becomes 1.25, then "1.25",
    ''' then "0.25" and finally "-0.25".
    ''' </summary>
    Friend Function f_Str(Numero As Double) As String
        Dim strTmp As String = "", dblTmp As Double, blnEsNegativo As Boolean

        blnEsNegativo = Numero < 0
        ' f_Val takes the Object overload here and returns the Double unchanged; the sign was
        ' saved on the line above.
        Numero = Math.Abs(f_Val(Numero))

        If f_Val(Numero) < 1 Then
            dblTmp = Numero + 1
            strTmp = Replace(Str(dblTmp).Trim, "1", "0", 1, 1)
        Else
            ' Values of 1 or more already start with a digit. The leading space Str adds for
            ' positive values is trimmed on return.
            strTmp = Str(Numero)
        End If

        If Not blnEsNegativo Then Return strTmp.Trim Else Return "-" & strTmp.Trim
    End Function

    ''' <summary>
    ''' Untyped (Object) overload with the same steps, evaluated late-bound for values such as grid
    ''' cells or data-row fields.
    ''' </summary>
    Friend Function f_Str(Numero) As String
        Dim strTmp As String = "", dblTmp As Double, blnEsNegativo As Boolean

        blnEsNegativo = Numero < 0
        Numero = Math.Abs(f_Val(Numero))

        If f_Val(Numero) < 1 Then
            dblTmp = Numero + 1
            strTmp = Replace(Str(dblTmp).Trim, "1", "0", 1, 1)
        Else
            strTmp = Str(Numero)
        End If

        If Not blnEsNegativo Then Return strTmp.Trim Else Return "-" & strTmp.Trim
    End Function

    ''' <summary>
    ''' Encodes an image as BMP bytes by saving it to a temporary file and reading the file back.
    ''' The Finally block closes the stream and deletes the file on every path, including when Save
    ''' throws. On the success path, the second Close has no further effect.
    ''' </summary>
    Public Function Image2Bytes(img As Image) As Byte()
        Dim sTempFileName As String = System.IO.Path.GetTempFileName()
        Dim fs As System.IO.FileStream = Nothing

        Try
            ' Save image to temporary file.
            fs = New System.IO.FileStream(sTempFileName, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
            img.Save(fs, System.Drawing.Imaging.ImageFormat.Bmp)

            ' Resets the stream back to the beginning.
            fs.Position = 0

            ' Copy file to a byte array.
            Dim iSize As Integer = fs.Length
            ' The length is read after Save, so the array fits the written BMP exactly. The stream
            ' was rewound first, so Read starts at byte 0.
            Dim b(iSize - 1) As Byte
            fs.Read(b, 0, iSize)
            fs.Close()
            Return b
        Finally
            If fs IsNot Nothing Then fs.Close()
            System.IO.File.Delete(sTempFileName)
        End Try
    End Function

    ''' <summary>
    ''' Decodes bytes into a Bitmap. Nothing in gives Nothing back, and bytes that are not a valid
    ''' image also yield Nothing, because the exception is swallowed. The MemoryStream is left open,
    ''' since a Bitmap built from a stream needs that stream for its whole lifetime.
    ''' </summary>
    Public Function Bytes2Image(bytes As Byte()) As Image
        ' Array to MemoryStream to Image.
        If bytes Is Nothing Then Return Nothing

        Dim ms As New System.IO.MemoryStream(bytes)

        Dim bitmap1 As Bitmap = Nothing

        Try
            bitmap1 = New Bitmap(ms)
        Catch ex As Exception
        End Try

        Return bitmap1
    End Function

    ''' <summary>
    ''' Same temporary-file round trip as Image2Bytes, but using Icon.Save, so the bytes are in icon
    ''' format.
    ''' </summary>
    Public Function Icon2Bytes(img As Icon) As Byte()
        Dim sTempFileName As String = System.IO.Path.GetTempFileName()
        Dim fs As System.IO.FileStream = Nothing

        Try
            ' Save image to temporary file.
            fs = New System.IO.FileStream(sTempFileName, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
            img.Save(fs)

            ' Resets the stream back to the beginning.
            fs.Position = 0

            ' Copy file to a byte array.
            Dim iSize As Integer = fs.Length
            Dim b(iSize - 1) As Byte
            fs.Read(b, 0, iSize)
            fs.Close()
            Return b
        Finally
            If fs IsNot Nothing Then fs.Close()
            System.IO.File.Delete(sTempFileName)
        End Try
    End Function

    ''' <summary>
    ''' Icon counterpart of Bytes2Image: Nothing or bytes that cannot be decoded return Nothing.
    ''' </summary>
    Public Function Bytes2Icon(bytes As Byte()) As Icon
        ' Array to MemoryStream to Icon.
        If bytes Is Nothing Then Return Nothing

        Dim ms As New System.IO.MemoryStream(bytes)
        Dim icon1 As Icon = Nothing

        Try
            icon1 = New Icon(ms)
        Catch ex As Exception
        End Try

        Return icon1
    End Function

    ''' <summary>
    ''' Sums the rectangle of cells from (Row, Col) to (Row1, Col1), both ends included.
    ''' DataGridView.Item takes the column first. Nothing and DBNull cells count as 0 through f_Val.
    ''' If Row &gt; Row1 or Col &gt; Col1, the loops do not run and the total is 0.
    ''' </summary>
    Friend Function f_dblCalcularTotal(DataGridView As DataGridView, Row As Integer, Col As Integer, Row1 As Integer, Col1 As Integer) As Double
        Dim Total As Double = 0 'dato para realizar sumatoria
        Dim Row2 As Integer 'fila
        Dim Col2 As Integer 'columna

        'Buscamos filas
        For Row2 = Row To Row1
            'Buscamos las columnas de cada fila
            For Col2 = Col To Col1
                Total += f_Val(DataGridView.Item(Col2, Row2).Value)
            Next
        Next

        Return Total
    End Function

    ''' <summary>
    ''' Disposes every DataSet passed in. Errors, such as a Nothing entry, are skipped, so the
    ''' remaining objects are still disposed.
    ''' </summary>
    Friend Sub dsCerrar(ParamArray Objeto() As DataSet)
        On Error Resume Next 'Es necesario tal lína ya que dependiendo del objeto a cerrar(el Recordset), éste, puede 
        'generar error al cerrar, el Recordset se cierra solo al termiarlo, el método Close solo se usa si el Recordset quedó abierto
        'cuando se carga un formulario por ejemplo, Códificación: Conductor

        If UBound(Objeto) < 0 Then Exit Sub
        For vIntContador As Integer = 0 To UBound(Objeto)
            Objeto(vIntContador).Dispose()
        Next vIntContador
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' DataTable counterpart of dsCerrar, with the same error skipping.
    ''' </summary>
    Friend Sub dtCerrar(ParamArray Objeto() As DataTable)
        On Error Resume Next 'Es necesario tal lína ya que dependiendo del objeto a cerrar(el Recordset), éste, puede 
        'generar error al cerrar, el Recordset se cierra solo al termiarlo, el método Close solo se usa si el Recordset quedó abierto
        'cuando se carga un formulario por ejemplo, Códificación: Conductor

        If UBound(Objeto) < 0 Then Exit Sub
        For vIntContador As Integer = 0 To UBound(Objeto)
            Objeto(vIntContador).Dispose()
        Next vIntContador
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Finds the last day of a month by trying day numbers from 28 upward as "d/M/yyyy" text until
    ''' IsDate rejects one; the day before that is the answer. This relies on the thread culture
    ''' reading the day first, as the es-CO setup does. For April, 31 fails and 30 is returned; for
    ''' February in a non-leap year, 29 fails and 28 is returned. Day 32 never parses, so the loop
    ''' always ends.
    ''' </summary>
    Friend Function f_intUltimoDia(Año As Integer, Mes As Integer) As Integer
        Dim intDia As Byte = 28
        Dim intUltimoDia As Byte

        'Buscar el ultimo dia del mes tomando un año y un mes...
        Do While (intDia <= 32)

            If Not IsDate(intDia & "/" & Mes & "/" & Año) = True Then
                intUltimoDia = intDia - 1
                Exit Do
            Else
                intUltimoDia = intDia
                intDia += 1
            End If

        Loop

        Return intUltimoDia
    End Function

    ''' <summary>
    ''' Sets the bar to the rounded percentage valor/intTotal: 3 of 8 is 37.5, which rounds to 38.
    ''' The bar must keep a 0 to 100 range and valor must stay between 0 and intTotal, or assigning
    ''' Value throws. DoEvents lets the form repaint and handle input inside a long loop.
    ''' </summary>
    Friend Sub pgbValor(ProgressBar As ProgressBar, valor As Integer, intTotal As Integer, Optional Etiqueta As String = "", Optional ByRef lbl As Label = Nothing)
        'Valor: Valor actual.
        'intTotal: Valor maximo del progreso.
        'Etiqueta: Cadena de texto para presentar la información del progreso.
        'lbl: Objeto Label en el cual se desea presentar la información del proceso.

        If intTotal <> 0 Then ProgressBar.Value = (valor / intTotal) * 100

        ' When a label is given, it shows Etiqueta even if Etiqueta is empty.
        If Not lbl Is Nothing Then lbl.Text = Etiqueta

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' ToolStrip version. Besides updating the bar, it writes Etiqueta to the item named
    ''' "lblMensaje" on the same strip, so that item must exist there.
    ''' </summary>
    Friend Sub pgbValor(ProgressBar As ToolStripProgressBar, valor As Integer, intTotal As Integer, Optional Etiqueta As String = "")
        'Valor: Valor actual.
        'intTotal: Valor maximo del progreso.
        'Etiqueta: Cadena de texto para presentar la información del progreso.
        If intTotal <> 0 Then ProgressBar.Value = (valor / intTotal) * 100
        ProgressBar.GetCurrentParent.Items("lblMensaje").Text = Etiqueta

        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Formats Date values and date strings with Style. DBNull, empty or unparsable strings, and
    ''' any other type give "". The default style yyyyMMdd suits SQL literals.
    ''' </summary>
    Friend Function f_strFormatoFecha(ByRef Fecha As Object, Optional Style As String = "yyyyMMdd") As String
        Dim strFecha As String = ""

        If Not IsDBNull(Fecha) Then
            If TypeName(Fecha) = "Date" Then
                strFecha = Format(CDate(Fecha), Style)
            ElseIf TypeName(Fecha) = "String" Then
                If Fecha <> "" Then
                    If IsDate(Fecha) Then
                        strFecha = Format(CDate(Fecha), Style)
                    End If
                End If
            End If
        End If

        Return strFecha
    End Function

    ''' <summary>
    ''' Builds a date literal for the active database in g_strTipoServidor. It uses "yyyy-MM-dd" for
    ''' Firebird and PostgreSQL and "yyyyMMdd" for SQL Server, quoted when Comilla is True. Invalid
    ''' text gives a bare NULL, and a valid date with any other server name gives "".
    ''' </summary>
    Friend Function f_strFormatoFecha(Fecha As String, Comilla As Boolean) As String
        Dim strFecha As String = "", strTmp As String = ""

        strTmp = If(Comilla = True, "'", "")

        If Not IsDate(Fecha) Then
            strFecha = "NULL"
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Or g_strTipoServidor = "POSTGRESQL" Then
            strFecha = strTmp & Format(CDate(Fecha), "yyyy-MM-dd") & strTmp
        ElseIf g_strTipoServidor = "SQL SERVER" Then
            strFecha = strTmp & Format(CDate(Fecha), "yyyyMMdd") & strTmp
        End If

        Return strFecha
    End Function

    ''' <summary>
    ''' Returns a Date for the last day of dtmFecha's month, with the time set to midnight.
    ''' </summary>
    Friend Function f_dtmFechaUltimoDia(dtmFecha As Date) As Date
        Dim intAño As Integer = Year(dtmFecha)
        Dim intMes As Integer = Month(dtmFecha)
        Dim intDiaUltimo As Integer = f_intUltimoDia(intAño, intMes)
        Dim dtmFechaUltimoDia As New Date(intAño, intMes, intDiaUltimo)

        Return dtmFechaUltimoDia
    End Function

    ''' <summary>
    ''' IntPtr.Size reports the bitness of the running process, not of Windows. A 32-bit process on
    ''' 64-bit Windows reports "x86".
    ''' </summary>
    Friend Function f_strArquitecturaOS() As String
        Dim strArquitectura As String = ""

        Select Case IntPtr.Size
            Case 4
                strArquitectura = "x86"
            Case 8
                strArquitectura = "x64"
        End Select

        Return strArquitectura
    End Function

    Friend Function VersionPrograma(Optional strTipo As String = "V") As String
        On Error Resume Next
        Dim strRuta As String

        ' Location is the path of the running assembly's file, whose version resource
        ' FileVersionInfo reads.
        strRuta = Reflection.Assembly.GetExecutingAssembly.Location
        Select Case strTipo.ToString.ToUpper
            Case "V" : Return " (" & FileVersionInfo.GetVersionInfo(strRuta).FileVersion & ")"
            Case "C" : Return FileVersionInfo.GetVersionInfo(strRuta).LegalCopyright
            Case "T" : Return FileVersionInfo.GetVersionInfo(strRuta).LegalTrademarks
            Case "N" : Return FileVersionInfo.GetVersionInfo(strRuta).ProductName
            Case "E" : Return FileVersionInfo.GetVersionInfo(strRuta).CompanyName
            Case "D" : Return FileVersionInfo.GetVersionInfo(strRuta).FileDescription
            Case Else : Return " (" & FileVersionInfo.GetVersionInfo(strRuta).FileVersion & ")"
        End Select
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Turns the internal server code into the name shown to users. An unknown code gives "".
    ''' </summary>
    Friend Function TipoAdministradorBaseDatos() As String
        Dim strTipoServidor As String = ""

        Select Case g_strTipoServidor.ToUpper
            Case "SQL SERVER" : strTipoServidor = "SQL SERVER"
            Case "POSTGRESQL" : strTipoServidor = "POSTGRES SQL"
            Case "FIREBIRDSQL" : strTipoServidor = "FIREBIRD SQL"
        End Select

        Return strTipoServidor
    End Function

    ''' <summary>
    ''' Builds a window Region from the pixels of MiImagen that differ from ColorTransparente, so a
    ''' form can take the shape of its picture. Each run of non-background pixels in a row becomes a
    ''' rectangle one pixel high. Color.Equals also compares whether a colour is a named one, while
    ''' GetPixel returns unnamed ARGB colours. So ColorTransparente should be built from ARGB
    ''' values, for example read with GetPixel, for matches to be found.
    ''' </summary>
    Friend Function ObtenerRegionDelBitmap(MiImagen As Bitmap, ColorTransparente As Color) As Region
        ' Obtiene una referencia a la imagen que se va a formar
        Dim img As Bitmap = MiImagen
        Dim ColorFondo As Color
        Dim nHeight As Integer, nWidth As Integer
        Dim h As Integer, w As Integer, vPixelInicial As Integer = -1, vPixelFinal As Integer = -1
        Dim r As Region = Nothing, Reg As Region = Nothing

        ' Comprueba que se haya controlado una imagen
        If img Is Nothing Then
            Return Reg
        End If

        ' Obtiene el color con el que se pintará el fondo de la imagen (color transparente)
        ColorFondo = ColorTransparente
        ' nHeight is the last row index, used as an inclusive bound. nWidth is one past the last
        ' column and serves as the end-of-row marker below.
        nHeight = img.Height - 1
        nWidth = img.Width

        Try
            ' Starts from an empty rectangle, i.e. an empty region, that the runs are added to.
            Reg = New Region(New Rectangle(0, 0, 0, 0))

            'Busca linea a linea hasta encontrar un pixel que sea diferente al color de fondo
            For h = 0 To nHeight
                vPixelInicial = -1
                vPixelFinal = -1
                For w = 0 To nWidth
                    ' At the end-of-row marker, an open run is closed at the image edge, so a run
                    ' touching the right border is not lost.
                    If w = nWidth Then
                        If vPixelInicial <> -1 Then
                            vPixelFinal = w
                            'Se recorta el sector
                            Dim r1 = New Region(New Rectangle(vPixelInicial, h, vPixelFinal - vPixelInicial, 1))
                            Reg.Union(r1)
                            r1 = Nothing

                        End If
                    Else
                        'Verifica si el pixel actual es igual al color de fondo
                        If img.GetPixel(w, h).Equals(ColorFondo) = False Then
                            ' Está dentro del rango, probablemente hace parte del control
                            ' Por lo tanto, verifica si ya se inició una linea de puntos
                            If vPixelInicial = -1 Then
                                ' No se ha iniciado una línea, por lo tanto, establece el punto inicial
                                vPixelInicial = w 'Se inicia en ese pixel
                            End If
                        Else
                            ' Es un punto de color de fondo, verifica si ya había sido iniciado el punto
                            ' inicial de la selección
                            If img.GetPixel(w, h).Equals(ColorFondo) And vPixelInicial <> -1 Then
                                ' El pixel ya se encuentra fuera de la selección por tanto se establece
                                ' el pixel final y se crea la region
                                vPixelFinal = w
                                'Se recorta el sector
                                Dim r1 = New Region(New Rectangle(vPixelInicial, h, vPixelFinal - vPixelInicial, 1))
                                ' Example: in a row where pixels 3 to 6 differ from the background
                                ' and pixel 7 matches it, the run closes at w = 7 and adds a
                                ' rectangle at x 3, width 4.
                                Reg.Union(r1)
                                r1 = Nothing

                                ' Establece los puntos iniciales y finales con un -1 para indicar que se ha empezado a
                                ' buscar una nueva línea
                                vPixelInicial = -1
                                vPixelFinal = -1
                            End If
                        End If
                    End If
                Next
            Next
            Return Reg
        Catch ex As Exception
            ' On any error the user sees the source and the message, and the function ends without
            ' a Return, yielding Nothing.
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbNewLine & "Origen: " & ex.Source & " " & vbNewLine & "Descripción: " & vbNewLine & ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' Hides the given columns unless the first command-line argument is exactly "depurando".
    ''' My.Application.CommandLineArgs excludes the program path, so Item(0) is the first real
    ''' argument.
    ''' </summary>
    Friend Sub ColumnasInvisibles(dgv As DataGridView, ParamArray Columnas() As DataGridViewColumn)
        Dim vstrModoVisiblesColumns As String = ""

        ' Auto-generation is turned off so that rebinding a data source does not add new visible
        ' columns for the same fields.
        dgv.AutoGenerateColumns = False
        If My.Application.CommandLineArgs.Count <> 0 Then vstrModoVisiblesColumns = My.Application.CommandLineArgs.Item(0)


        If vstrModoVisiblesColumns <> "depurando" Then
            For iContador As Integer = 0 To Columnas.GetUpperBound(0)
                Columnas(iContador).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns True when seg_usuario has a row with this name and adm_usuario = 'S'; otherwise it
    ''' returns False and can tell the user. Single quotes in the name are doubled so the name stays
    ''' one SQL literal. The table is disposed on both paths.
    ''' </summary>
    Friend Function f_blnAdministrador(NombreUsuario As String, Conexion As String, blnMostrarMensaje As Boolean) As Boolean
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario = '" & Replace(NombreUsuario, "'", "''") & "' AND adm_usuario = 'S'", Conexion)

        With dt
            If .Rows.Count = 0 Then
                If blnMostrarMensaje Then
                    MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", vbInformation, g_strApp)
                End If
                dt.Dispose()
                Exit Function
            End If
        End With

        dt.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Same lookup with usuario_activo = 'S', to check that the account may log in.
    ''' </summary>
    Friend Function f_blnUsuarioActivo(NombreUsuario As String, Conexion As String, blnMostrarMensaje As Boolean) As Boolean
        Dim dt As DataTable = SqlS.f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario = '" & Replace(NombreUsuario, "'", "''") & "' AND usuario_activo = 'S'", Conexion)

        With dt
            If .Rows.Count = 0 Then
                If blnMostrarMensaje Then
                    MsgBox("El usuario no se encuentra activo, por tanto, no puede ingresar a ningún módulo", vbInformation, g_strApp)
                End If
                dt.Dispose()
                Exit Function
            End If
        End With

        dt.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Finds and selects an item in one of the three SySObjects list controls by its ItemData (0)
    ''' or ItemData1 (1) value, ignoring case. The control kind is chosen by its exact runtime type
    ''' name, so each branch can call the strongly typed ItemData overloads. A found item's index is
    ''' returned. Otherwise the selection is cleared and -1 is returned.
    ''' </summary>
    Friend Function f_intEncontrarObjetoLista(Objeto As Object, CadenaBuscar As String, NumeroItemData As Integer) As Integer
        Dim vIntPosicion As Integer
        Dim vblnEncontrado As Boolean = False
        Dim vComboBox As SySComboBox
        Dim vCheckedListBox As SySCheckedListBox
        Dim vListBox As SySListBox

        If TypeName(Objeto) = "SySComboBox" Then
            vComboBox = Objeto
            With vComboBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(vComboBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(vComboBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vComboBox.SelectedIndex
            Else
                vComboBox.SelectedIndex = -1
                Return -1
            End If
        ElseIf TypeName(Objeto) = "SySListBox" Then
            vListBox = Objeto
            With vListBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(vListBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(vListBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vListBox.SelectedIndex
            Else
                vListBox.SelectedIndex = -1
                Return -1
            End If
        ElseIf TypeName(Objeto) = "SySCheckedListBox" Then
            vCheckedListBox = Objeto
            With vCheckedListBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(vCheckedListBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(vCheckedListBox, vIntPosicion).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = vIntPosicion
                            vblnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vCheckedListBox.SelectedIndex
            Else
                vCheckedListBox.SelectedIndex = -1
                Return -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as above, but matching each item's display text (ToString) instead of its
    ''' ItemData values.
    ''' </summary>
    Friend Function f_intEncontrarObjetoLista(Objeto As Object, CadenaBuscar As String) As Integer
        Dim vIntPosicion As Integer
        Dim vblnEncontrado As Boolean = False
        Dim vComboBox As SySComboBox
        Dim vCheckedListBox As SySCheckedListBox
        Dim vListBox As SySListBox

        If TypeName(Objeto) = "SySComboBox" Then
            vComboBox = Objeto
            With vComboBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If .Items.Item(vIntPosicion).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = vIntPosicion
                        vblnEncontrado = True
                        Exit For
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vComboBox.SelectedIndex
            Else
                vComboBox.SelectedIndex = -1
                Return -1
            End If
        ElseIf TypeName(Objeto) = "SySListBox" Then
            vListBox = Objeto
            With vListBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If .Items.Item(vIntPosicion).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = vIntPosicion
                        vblnEncontrado = True
                        Exit For
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vListBox.SelectedIndex
            Else
                vListBox.SelectedIndex = -1
                Return -1
            End If
        ElseIf TypeName(Objeto) = "SySCheckedListBox" Then
            vCheckedListBox = Objeto
            With vCheckedListBox
                For vIntPosicion = 0 To .Items.Count - 1
                    If .Items.Item(vIntPosicion).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = vIntPosicion
                        vblnEncontrado = True
                        Exit For
                    End If
                Next
            End With

            If vblnEncontrado Then
                Return vCheckedListBox.SelectedIndex
            Else
                vCheckedListBox.SelectedIndex = -1
                Return -1
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets the current thread's culture to es-CO and fixes the formats the rest of the module
    ''' relies on: comma decimal, dot thousands, day-first dd/MM/yyyy dates and a 12-hour AM/PM
    ''' time. A newly created CultureInfo is writable, so its format objects can be changed in
    ''' place. Only the calling thread is affected. Call it early on the UI thread, before PF,
    ''' PFGrid, f_intUltimoDia or any IsDate-based check runs.
    ''' </summary>
    Friend Sub EstablecerCulturaRegionalColombia()
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "hh:mm tt"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.AMDesignator = "AM"
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.PMDesignator = "PM"
    End Sub

    ''' <summary>
    ''' Keeps a licence window in a one-row table. Columns c1 and c2 hold MD5 hashes of FechaInicio
    ''' and FechaFinal, and c3 holds the hash of a status letter. Set all three fields before
    ''' calling Expirado. The queries use the shared connection cn and g_strConexion.
    ''' </summary>
    Friend Class Expiracion
        Friend FechaInicio As String
        Friend FechaFinal As String
        Friend Tabla As String

        Private Sub VerificarCampos()

            ' When SqlS.f_blnEncontrado reports True for the c1 column lookup, this step does two
            ' things. It adds the three hash columns, sized for a 32-character MD5 string, and
            ' fills them. All four statements run in one transaction on cn, committed after the
            ' last one.
            If SqlS.f_blnEncontrado("INFORMATION_SCHEMA.COLUMNS", "table_name ='" & Tabla & "'  AND column_name ='c1'", "column_name", g_strConexion) Then
                g_Tran = cn.BeginTransaction
                SqlS.f_intSQL("ALTER TABLE " & Tabla & " ADD c1 varchar(32) ", cn, g_Tran)
                SqlS.f_intSQL("ALTER TABLE " & Tabla & " ADD c2 varchar(32) ", cn, g_Tran)
                SqlS.f_intSQL("ALTER TABLE " & Tabla & " ADD c3 varchar(32) ", cn, g_Tran)
                'Actualizar campos C1, C2, C3
                SqlS.f_intSQL("UPDATE " & Tabla & " SET c1 ='" & MD5(FechaInicio) & "', c2 ='" & MD5(FechaFinal) & "', c3 ='" & MD5("N") & "'", cn, g_Tran)
                g_Tran.Commit()
            End If
        End Sub

        ''' <summary>
        ''' Devuelve false si la aplicacion esta habilitada para correr y true si la aplicacion está inhabilitada
        ''' </summary>
        Friend Function Expirado() As Boolean
            ' blnTmp starts as True, so every early Return below reports the application as
            ' disabled unless a rule sets it to False.
            Dim dt As DataTable, blnTmp As Boolean = True 'Cambiándolo a True

            VerificarCampos()
            ' Reads the whole table; only its first row is examined.
            dt = SqlS.f_dtDataTable("SELECT * FROM " & Tabla, g_strConexion)

            With dt
                ' An empty table counts as disabled.
                If .Rows.Count = 0 Then Return blnTmp

                'Evalua si el permiso de ACTIVADO
                If .Rows(0).Item("c3") = MD5("I") Then
                    ' Status "I" lets the program run regardless of the dates. It is checked
                    ' before the date hashes.
                    blnTmp = False
                    Return blnTmp
                End If

                ' The stored hashes must match the configured dates; a change on either side
                ' disables the program.
                If .Rows(0).Item("c1") <> MD5(FechaInicio) Then Return blnTmp
                If .Rows(0).Item("c2") <> MD5(FechaFinal) Then Return blnTmp
                If .Rows(0).Item("c3") <> MD5("S") And .Rows(0).Item("c3") <> MD5("N") Then Return blnTmp

                ' Status "N" allows running only inside the date window. Outside it, the row is
                ' updated to "S", which none of the checks above lets through, so the program
                ' stays disabled on later calls.
                If .Rows(0).Item("C3") = MD5("N") Then
                    If Now < CDate(FechaInicio) Or Now > CDate(FechaFinal) Then
                        'Inhabilitado
                        SqlS.f_intSQL("UPDATE " & Tabla & " SET C3 ='" & MD5("S") & "'", cn, Nothing)
                    Else
                        'Permitido
                        blnTmp = False
                    End If
                End If

            End With

            Return blnTmp
        End Function
    End Class

    ''' <summary>
    ''' Collects field/value pairs through Add and renders them through SQL() as an INSERT or UPDATE
    ''' statement. The collection is 1-based and keyed by field name, so each field can be added
    ''' only once. Remove clears only the fields, while RemoveAll also resets the table, the command
    ''' type and the WHERE settings.
    ''' </summary>
    Friend Class SQLComando
        Friend Tabla As String = ""
        Friend TipoComando As _TipoComando = _TipoComando.Insert
        Friend WhereUpdate As String = ""
        Friend WhereRequerido As Boolean = True
        Friend Datos As New SQLComandoColeccion

        ''' <summary>
        ''' TipoComando defaults to Insert; any other value produces an UPDATE.
        ''' </summary>
        Friend Function SQL() As String
            If TipoComando = _TipoComando.Insert Then
                Return f_strInsert()
            Else
                Return f_strUpdate()
            End If
        End Function

        ''' <summary>
        ''' Example: Tabla "t" with Add("cod", "7", False) and Add("des", "a'b") gives INSERT INTO t
        ''' (cod, des) VALUES(7,'a''b'). The Mid calls cut the trailing ", " after the last field
        ''' name and the trailing "," after the last value, so at least one field is needed.
        ''' </summary>
        Private Function f_strInsert() As String
            Dim vstrComando As String, iContador As Integer

            vstrComando = "INSERT INTO " & Tabla & " ("

            For iContador = 1 To Datos.Count
                vstrComando &= Datos(iContador).Campo & ", "
            Next

            vstrComando = Mid(vstrComando, 1, Len(vstrComando) - 2) & ") VALUES("

            For iContador = 1 To Datos.Count
                vstrComando &= "" & f_strValor(Datos(iContador)) & ","
            Next

            vstrComando = Mid(vstrComando, 1, Len(vstrComando) - 1) & ")"

            Return vstrComando
        End Function

        Private Function f_strUpdate() As String
            Dim vstrComando As String, iContador As Integer

            vstrComando = "UPDATE " & Tabla & " SET "

            For iContador = 1 To Datos.Count
                vstrComando &= Datos(iContador).Campo & " ="
                vstrComando &= "" & f_strValor(Datos(iContador)) & ", "
            Next

            ' Cuts the trailing ", " after the last assignment. WhereUpdate is appended as written
            ' and should not contain the word WHERE. With WhereRequerido False there is no WHERE
            ' clause, so every row is updated. With the two fields above and WhereUpdate "id = 3",
            ' the result is UPDATE t SET cod =7, des ='a''b' WHERE id = 3.
            vstrComando = Mid(vstrComando, 1, Len(vstrComando) - 2) & If(WhereRequerido = True, " WHERE " & WhereUpdate, "")

            Return vstrComando
        End Function

        ''' <summary>
        ''' For quoted values, embedded single quotes are doubled so the value stays one SQL string
        ''' literal. Unquoted values, such as numbers, NULL or function calls, are written as they
        ''' are.
        ''' </summary>
        Private Function f_strValor(Dato As _Dato) As String
            If Dato.Comilla = True Then
                Return "'" & Replace(Dato.Informacion, "'", "''") & "'"
            End If

            Return Dato.Informacion
        End Function

        ''' <summary>Agrega un nuevo campo a la tabla</summary>
        Friend Sub Add(Campo As String, Informacion As String, Optional Comilla As Boolean = True)
            Dim vObjetoDato As New _Dato

            vObjetoDato.Campo = Campo
            vObjetoDato.Informacion = Informacion
            vObjetoDato.Longitud = Len(Informacion)
            vObjetoDato.Comilla = Comilla

            ' The field name is the collection key, so adding the same field twice throws an
            ' ArgumentException. VB Collection keys ignore case, so "Cod" and "cod" clash.
            Datos.Add(vObjetoDato, Campo)
        End Sub

        Friend Sub RemoveAll()
            Tabla = ""
            TipoComando = _TipoComando.Insert
            Datos = Nothing

            Datos = New SQLComandoColeccion
            WhereRequerido = True
            WhereUpdate = ""
        End Sub

        ''' <summary>
        ''' Clears only the field list and keeps Tabla, TipoComando and the WHERE settings, so a
        ''' statement of the same shape can be filled again.
        ''' </summary>
        Friend Sub Remove()
            Datos = Nothing
            Datos = New SQLComandoColeccion
        End Sub

        Friend Enum _TipoComando
            Insert
            Update
        End Enum
    End Class

    ''' <summary>
    ''' Plain record for one column assignment: the field name, the value text and its length, and
    ''' whether the value is written as a quoted literal.
    ''' </summary>
    Friend Class _Dato
        Friend Campo As String
        Friend Informacion As String
        Friend Longitud As Short
        Friend Comilla As Boolean
    End Class

    ''' <summary>
    ''' Thin wrapper over a VB Collection of _Dato objects; positions start at 1 and keys are field
    ''' names.
    ''' </summary>
    Friend Class SQLComandoColeccion
        Private mCol As New Collection

        ''' <summary>
        ''' Stores a copy of Dato, so later changes to the caller's object do not alter the stored
        ''' entry. An empty key adds the item without a key. Returns the stored copy.
        ''' </summary>
        Public Function Add(ByRef Dato As _Dato, Optional ByRef sKey As String = "") As _Dato
            Dim vObjDato As New _Dato

            With vObjDato
                .Campo = Dato.Campo
                .Comilla = Dato.Comilla
                .Informacion = Dato.Informacion
                .Longitud = Dato.Longitud
            End With

            If Len(sKey) = 0 Then
                mCol.Add(vObjDato)
            Else
                mCol.Add(vObjDato, sKey)
            End If

            Add = vObjDato
            vObjDato = Nothing
        End Function

        ''' <summary>
        ''' vntIndexKey can be either a 1-based position or a key string, since VB Collection
        ''' accepts both.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal vntIndexKey As Object) As _Dato
            Get
                Item = mCol(vntIndexKey)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Count = mCol.Count
            End Get
        End Property

        Public Sub Remove(ByRef vntIndexKey As Object)
            mCol.Remove(vntIndexKey)
        End Sub
    End Class

    ''' <summary>
    ''' HoraAMPM is 1 and HoraSinAMPM is 2. f_strHora(Date, TipoHora) returns an empty string for
    ''' any other value.
    ''' </summary>
    Public Enum TipoHora
        HoraAMPM = 1
        HoraSinAMPM
    End Enum

End Module
