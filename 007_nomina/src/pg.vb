' Shared helpers for Windows Forms screens and the SQL text they send. The module covers Spanish
' number words, enabling and colouring controls, Enter-to-next-field key handling and reading item
' data from lists. It also converts times, dates, numbers and images, scores values against a
' goal, checks licences and users, and builds INSERT and UPDATE statements. Key handlers such as
' pfRequerido pass each key through a filter (Entero or PF) and then to EC, which moves focus on
' Enter. Date and number parsing follows the current thread culture, which
' EstablecerCulturaRegionalColombia sets to day-first dates and comma decimals, so PF, f_Val and
' f_intUltimoDia depend on it having run.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32
Imports System.Globalization
Imports System.Threading
Imports System.IO
Imports System.Drawing.Imaging

Module pg
    'Numeros a palabras
    Private Const glbSubS As String = "ctv M/L"
    Private Const glbSubP As String = "ctvs M/L"
    Private Const glbSubS2 As String = "centésimo"
    Private Const glbSubP2 As String = "centésimos"
    ''' <summary>
    ''' Writes numbers in Spanish words. With xInternal 0 the text is split on spaces, numeric
    ''' tokens are converted and other tokens are copied. Pass 1 converts one integer string and
    ''' appends the singular or plural label. Pass 2 converts one three-digit group with no label
    ''' and is used for each group of a longer number. Example: 1500 in pass 1 with empty labels
    ''' gives mil quinientos.
    ''' </summary>
    Public Function f_strNumeroPalabra(ByVal Numero As String, Optional ByRef TipoCambioSingular As String = "", Optional ByRef TipoCambioPlural As String = "", Optional ByRef xInternal As Integer = 0) As String
        '----------------------------------------
        'xInternal = 0 Procesar total
        'xInternal = 1 Llamada Interna 1
        'xInternal = 2 Llamada Interna 2
        '----------------------------------------

        Dim Resultado As String
        Dim Num As String
        Dim cont As Integer
        Dim strNiveles() As String
        Dim strUnidades As String
        Dim DecenasYUnidades As String
        Dim blnDecena As Boolean
        Dim blnCentena As Boolean
        Dim strCadenaAux As String
        Dim Temp As String
        Dim strNiveles2() As String
        Dim uniDecimal, numDecimal As String
        Resultado = ""
        ' Commas become dots so that either a decimal comma or a decimal point splits the integer
        ' part from the cents below.
        Num = Trim(Replace(Numero, ",", "."))

        If xInternal = 0 Then 'Proceso general
            ' Each space-separated token is handled on its own, so words mixed with numbers stay
            ' in their place in the output.
            strNiveles = Split(Num, Space(1))

            For cont = 0 To UBound(strNiveles)
                If IsNumeric(strNiveles(cont)) Then 'Si se trata de un valor numérico
                    If InStr(1, strNiveles(cont), ".", vbTextCompare) > 0 Then '¿Número con parte entera y parte decimal?
                        ' The integer part is everything before the last dot. Its sign is written
                        ' as menos here because pass 1 later strips a leading non-digit such as
                        ' the minus sign.
                        uniDecimal = Left(strNiveles(cont), InStrRev(strNiveles(cont), ".", , vbTextCompare) - 1) '.... Si es así, entonces sólo convierta ...
                        Resultado = Resultado & IIf(uniDecimal < 0, "menos ", "") & f_strNumeroPalabra(uniDecimal, TipoCambioSingular, TipoCambioPlural, 1) '....la parte entera a palabras
                        ' Only the first two digits after the last dot are read, so 12.456 is read
                        ' with cents 45 and the rest is ignored.
                        numDecimal = Mid(Mid(strNiveles(cont), InStrRev(strNiveles(cont), ".", , vbTextCompare) + 1), 1, 2) '... y después convierta la parte decimal.
                        ' A single decimal digit counts as tens of cents: .5 becomes 50, not 05.
                        If Len(numDecimal) = 1 Then numDecimal = numDecimal & 0
                        ' Zero cents add nothing, so 12.00 reads as the integer part alone.
                        If Val(numDecimal) > 0 Then
                            ' A leading zero selects the centésimo labels: 12.05 with empty labels
                            ' gives doce con cinco centésimos, while 12.50 gives doce con
                            ' cincuenta followed by the ctvs M/L label.
                            If Left(numDecimal, 1) = "0" Then '¿Se tienen centésimas?
                                Resultado = Resultado & " con " & f_strNumeroPalabra(numDecimal, glbSubS2, glbSubP2, 1) & "" & Space(1)
                            Else
                                Resultado = Resultado & " con " & f_strNumeroPalabra(numDecimal, glbSubS, glbSubP, 1) & "" & Space(1)
                            End If
                        End If
                    Else
                        ' Whole numbers get M/L appended to both labels; the integer part of a
                        ' decimal number above receives the labels unchanged instead.
                        Resultado = Resultado & IIf(strNiveles(cont) < 0, "menos ", "") & f_strNumeroPalabra(strNiveles(cont), TipoCambioSingular & " M/L", TipoCambioPlural & " M/L", 1) & "" & Space(1)
                    End If
                Else
                    ' Non-numeric tokens pass through unchanged.
                    Resultado = Resultado & strNiveles(cont) & Space(1)
                End If
            Next
            Return Trim(Resultado)
        End If

        ' Passes 1 and 2 start here. A leading sign or other non-digit is removed, because the
        ' general pass has already written menos for negatives.
        If Not IsNumeric(Left(Num, 1)) Then Num = Mid(Num, 2)
        ' A string that was only a sign becomes 0.
        If Num = vbNullString Then Num = "0"
        ' Left-padding to a multiple of three lets the number be cut into groups of hundreds, tens
        ' and units: 1500 becomes 001500.
        While Len(Num) Mod 3 <> 0
            Num = "0" & Num
        End While

        ' One entry per group, most significant first: 001500 gives 001 and 500.
        ReDim strNiveles(Len(Num) / 3 - 1)
        For cont = 0 To UBound(strNiveles)
            strNiveles(cont) = Mid(Num, (cont + 1) * 3 - 2, 3)
        Next

        'Si son tres niveles (cientos, decenas, unidades)
        If UBound(strNiveles) = 0 Then
            Dim strCentenas As String
            Dim strDecimales As String
            ' Single group: the three digits are hundreds, tens and units. blnDecena holds whether
            ' the tens digit is nonzero and blnCentena whether the units digit is nonzero; both
            ' decide the joining words below.
            strCentenas = Left(Num, 1)
            strDecimales = Mid(Num, 2, 1)
            blnDecena = Val(strDecimales) > 0

            strUnidades = Right(Num, 1)
            blnCentena = Val(strUnidades) > 0
            ' The unit word is set first and then replaced or wrapped by the tens and hundreds
            ' cases. The digit 1 is the short form un, lengthened to uno only at the end and only
            ' when no label follows.
            Select Case strUnidades
                Case "1" : Resultado = "un"
                Case "2" : Resultado = "dos"
                Case "3" : Resultado = "tres"
                Case "4" : Resultado = "cuatro"
                Case "5" : Resultado = "cinco"
                Case "6" : Resultado = "seis"
                Case "7" : Resultado = "siete"
                Case "8" : Resultado = "ocho"
                Case "9" : Resultado = "nueve"
            End Select

            ' Tens digit 1 gives the irregular forms for 10 to 16, and dieci plus the unit for 17
            ' to 19, e.g. 18 gives dieciocho.
            Select Case strDecimales
                Case "1"
                    Select Case strUnidades
                        Case "0" : Resultado = "diez"
                        Case "1" : Resultado = "once"
                        Case "2" : Resultado = "doce"
                        Case "3" : Resultado = "trece"
                        Case "4" : Resultado = "catorce"
                        Case "5" : Resultado = "quince"
                        Case "6" : Resultado = "dieciséis"
                        Case Else : Resultado = "dieci" & Resultado
                    End Select
                Case "2"
                    If blnCentena Then
                        ' The accented forms dós and trés produce veintidós and veintitrés; other
                        ' units join directly, as veintiun for 21.
                        If strUnidades = "2" Then Resultado = "dós"
                        If strUnidades = "3" Then Resultado = "trés"
                        Resultado = "veinti" & Resultado 'Variable de interés, no se pierde
                    Else
                        Resultado = "veinte"
                    End If
                Case "3"
                    If blnCentena Then
                        ' Tens 3 to 9 join a nonzero unit with y, e.g. 45 gives cuarenta y cinco;
                        ' a zero unit leaves the tens word alone.
                        Resultado = "treinta" & " y " & Resultado
                    Else
                        Resultado = "treinta"
                    End If
                Case "4"
                    If blnCentena Then
                        Resultado = "cuarenta" & " y " & Resultado
                    Else
                        Resultado = "cuarenta"
                    End If
                Case "5"
                    If blnCentena Then
                        Resultado = "cincuenta" & " y " & Resultado
                    Else
                        Resultado = "cincuenta"
                    End If
                Case "6"
                    If blnCentena Then
                        Resultado = "sesenta" & " y " & Resultado
                    Else
                        Resultado = "sesenta"
                    End If
                Case "7"
                    If blnCentena Then
                        Resultado = "setenta" & " y " & Resultado
                    Else
                        Resultado = "setenta"
                    End If
                Case "8"
                    If blnCentena Then
                        Resultado = "ochenta" & " y " & Resultado
                    Else
                        Resultado = "ochenta"
                    End If
                Case "9"
                    If blnCentena Then
                        Resultado = "noventa" & " y " & Resultado
                    Else
                        Resultado = "noventa"
                    End If
            End Select

            Select Case strCentenas
                ' Hundreds digit 1 reads cien only when tens and units are both zero, otherwise
                ' ciento plus the rest (115 gives ciento quince). Other hundreds keep the same
                ' word either way, e.g. 500 gives quinientos.
                Case "1" : If (blnCentena Or blnDecena) Then Resultado = "ciento" & " " & Resultado Else Resultado = "cien"
                Case "2" : If (blnCentena Or blnDecena) Then Resultado = "doscientos" & " " & Resultado Else Resultado = "doscientos"
                Case "3" : If (blnCentena Or blnDecena) Then Resultado = "trescientos" & " " & Resultado Else Resultado = "trescientos"
                Case "4" : If (blnCentena Or blnDecena) Then Resultado = "cuatrocientos" & " " & Resultado Else Resultado = "cuatrocientos"
                Case "5" : If (blnCentena Or blnDecena) Then Resultado = "quinientos" & " " & Resultado Else Resultado = "quinientos"
                Case "6" : If (blnCentena Or blnDecena) Then Resultado = "seiscientos" & " " & Resultado Else Resultado = "seiscientos"
                Case "7" : If (blnCentena Or blnDecena) Then Resultado = "setecientos" & " " & Resultado Else Resultado = "setecientos"
                Case "8" : If (blnCentena Or blnDecena) Then Resultado = "ochocientos" & " " & Resultado Else Resultado = "ochocientos"
                Case "9" : If (blnCentena Or blnDecena) Then Resultado = "novecientos" & " " & Resultado Else Resultado = "novecientos"
            End Select
            ' Only pass 1 turns 0 into cero and lengthens a final un to uno, and only when the
            ' singular label is empty. So 21 with no label gives veintiuno, but with a label it
            ' stays veintiun.
            If xInternal = 1 Then
                If Val(Num) = 0 Then Resultado = "cero"

                If Right(Resultado, 2) = "un" And Len(TipoCambioSingular) = 0 Then
                    Resultado = Resultado & "o"
                End If
            End If
        Else

            ' Several groups: the loop walks from the lowest group up, with ii counting positions
            ' from 0. Each group is converted by pass 2 and put in front of Resultado, so the
            ' words come out highest first.
            Dim ii As Integer
            ii = -1
            For cont = UBound(strNiveles) To 0 Step -1
                ii = ii + 1
                Temp = f_strNumeroPalabra(strNiveles(cont), "", "", 2)
                ' Only the lowest group is lengthened to uno, and only when both labels are empty:
                ' 1001 gives mil uno.
                If ii = 0 And Right(Temp, 2) = "un" And TipoCambioSingular & TipoCambioPlural = "" Then
                    Temp = Temp & "o"
                End If
                strCadenaAux = Temp
                DecenasYUnidades = strCadenaAux

                ' Scale words: index 0 is mil, then singular and plural pairs. An even ii of 2k
                ' uses entries 2k-1 and 2k, so ii 2 gives millón/millones and ii 4
                ' billón/billones. An odd ii uses mil, plus entry ii-1 when a top group needs it.
                strNiveles2 = Split(" mil , millón , millones , billón , billones , trillón , trillones , cuatrillón , cuatrillones , quintillón , quintillones , sextillón , sextillones , septillón , septillones , octillón , octillones , nonillón , nonillones , decillón , decillones , undecillón , undecillones , duodecillón , duodecillones , tredecillón , tredecillones , cuatordecillón , cuatordecillones , quindecillón , quindecillones , sexdecillón , sexdecillones , septendecillón , septendecillones , octodecillón , octodecillones , novendecillón , novendecillones , vigintillón , vigintillones ", ",")
                ' A number with more groups than there are scale words returns a question mark at
                ' once.
                If ii > UBound(strNiveles2) Then
                    f_strNumeroPalabra = "?"
                    Exit Function
                End If

                If ii Mod 2 > 0 Then
                    uniDecimal = strNiveles2(0)
                    numDecimal = strNiveles2(ii - 1)
                Else
                    If ii > 0 Then
                        uniDecimal = strNiveles2(ii - 1)
                        numDecimal = strNiveles2(ii)
                    Else
                        uniDecimal = ""
                        numDecimal = ""
                    End If
                End If


                Select Case ii Mod 2
                    Case 0
                        ' Even positions take the singular scale when the group is exactly un and
                        ' the plural otherwise; an all-zero group (Temp empty) adds no scale word.
                        ' Example: 2000000 gives dos millones at ii 2.
                        If DecenasYUnidades = "un" Then
                            DecenasYUnidades = DecenasYUnidades & uniDecimal
                        Else
                            DecenasYUnidades = DecenasYUnidades & IIf(Temp = "", "", numDecimal)
                        End If

                    Case 1
                        ' In thousands positions a lone un is dropped, so 1000 reads mil and not
                        ' un mil.
                        If DecenasYUnidades = "un" Then DecenasYUnidades = ""
                        DecenasYUnidades = DecenasYUnidades & IIf(Temp = "", "", uniDecimal)
                        ' When a thousands group is the topmost and lies above the millions, the
                        ' plural scale below it is added if Resultado lacks it. For 1000000000 the
                        ' zero million group wrote nothing, so this gives mil millones.
                        If cont = 0 And ii > 1 Then
                            If InStr(1, Resultado, numDecimal, vbTextCompare) = 0 Then
                                DecenasYUnidades = DecenasYUnidades & Mid(numDecimal, 2)
                            End If
                        End If
                End Select

                Resultado = DecenasYUnidades & Resultado
                ' de is added only when the text ends in a million scale word, that is when every
                ' lower group is zero: 2000000 gives dos millones de, while 2000500 gives dos
                ' millones quinientos.
                If Right(Resultado, 9) = "millones " Or Right(Resultado, 7) = "millón " Then Resultado = Resultado & "de"
            Next cont
        End If

        If xInternal = 1 Then
            ' The singular label is chosen when the padded number formats as 1 under the pattern
            ' #0; every other value, zero included, takes the plural.
            Resultado = Resultado & Space(1) & IIf(Format(Num, "#0") = "1", TipoCambioSingular, TipoCambioPlural)
        End If
        f_strNumeroPalabra = Trim(Resultado)

    End Function
    ''' <summary>
    ''' Enables each passed control and gives it the window background. Members are late bound and
    ''' errors are skipped, so an argument without BackColor or Enabled is passed over without
    ''' stopping the loop. With no arguments the array is empty and nothing happens.
    ''' </summary>
    Friend Sub Act(ByVal ParamArray Objeto() As Object) 'Activar objetos deshabilitados
        Dim c As Integer
        On Error Resume Next
        If UBound(Objeto) >= 0 Then
            For c = 0 To UBound(Objeto)
                Objeto(c).BackColor = SystemColors.Window
                Objeto(c).Enabled = True
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Counterpart of Act: disables each control and gives it the control-grey background, with the
    ''' same error skipping.
    ''' </summary>
    Friend Sub Des(ByVal ParamArray Objeto() As Object) 'Deshabilitar objetos habilitados
        Dim c As Integer
        On Error Resume Next
        If UBound(Objeto) >= 0 Then
            For c = 0 To UBound(Objeto)
                Objeto(c).BackColor = SystemColors.Control
                Objeto(c).Enabled = False
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Enables or disables a text box with the matching background and, when given, replaces its
    ''' text. The default string Vacio means leave the text as it is, so that exact word cannot be
    ''' written through these parameters. Focus moves to ObjetoEnfocar only if it is enabled after
    ''' the change.
    ''' </summary>
    Friend Sub ActDes(ByVal TextBox As TextBox, ByVal Activar As Boolean, Optional ByVal ObjetoEnfocar As Object = Nothing, Optional ByVal ValorActivar As String = "Vacio", Optional ByVal ValorDesactivar As String = "Vacio")
        TextBox.Enabled = Activar
        If Activar Then
            TextBox.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then
                TextBox.Text = ValorActivar
            End If
        Else
            TextBox.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then
                TextBox.Text = ValorDesactivar
            End If
        End If
        If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then
            ObjetoEnfocar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for a NumericUpDown, with the value written through its Text.
    ''' </summary>
    Friend Sub ActDes(ByVal NumericUpDown As NumericUpDown, ByVal Activar As Boolean, Optional ByVal ObjetoEnfocar As Object = Nothing, Optional ByVal ValorActivar As String = "Vacio", Optional ByVal ValorDesactivar As String = "Vacio")
        NumericUpDown.Enabled = Activar
        If Activar Then
            NumericUpDown.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then
                NumericUpDown.Text = ValorActivar
            End If
        Else
            NumericUpDown.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then
                NumericUpDown.Text = ValorDesactivar
            End If
        End If
        If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then
            ObjetoEnfocar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for a MaskedTextBox.
    ''' </summary>
    Friend Sub ActDes(ByVal MaskTextBox As MaskedTextBox, ByVal Activar As Boolean, Optional ByVal ObjetoEnfocar As Object = Nothing, Optional ByVal ValorActivar As String = "Vacio", Optional ByVal ValorDesactivar As String = "Vacio")
        MaskTextBox.Enabled = Activar
        If Activar Then
            MaskTextBox.BackColor = SystemColors.Window
            If ValorActivar <> "Vacio" Then
                MaskTextBox.Text = ValorActivar
            End If
        Else
            MaskTextBox.BackColor = SystemColors.Control
            If ValorDesactivar <> "Vacio" Then
                MaskTextBox.Text = ValorDesactivar
            End If
        End If
        If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then
            ObjetoEnfocar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' For combos the sentinel is -2 because -1 is a meaningful SelectedIndex that clears the
    ''' selection.
    ''' </summary>
    Friend Sub ActDes(ByVal ComboBox As ComboBox, ByVal Activar As Boolean, Optional ByVal ObjetoEnfocar As Object = Nothing, Optional ByVal SelectedIndexActivar As Integer = -2, Optional ByVal SelectedIndexDesactivar As Integer = -2)
        ComboBox.Enabled = Activar
        If Activar Then
            ComboBox.BackColor = SystemColors.Window
            If SelectedIndexActivar <> -2 Then
                ComboBox.SelectedIndex = SelectedIndexActivar
            End If
        ElseIf Activar = False Then
            ComboBox.BackColor = SystemColors.Control
            If SelectedIndexDesactivar <> -2 Then
                ComboBox.SelectedIndex = SelectedIndexDesactivar
            End If
        End If
        If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then
            ObjetoEnfocar.Focus()
        End If
        ' An editable DropDown combo keeps typed text even with no selection, so its text is
        ' cleared when nothing is selected; DropDownList combos are left alone.
        If ComboBox.SelectedIndex = -1 And ComboBox.DropDownStyle = ComboBoxStyle.DropDown Then ComboBox.Text = ""
    End Sub
    ''' <summary>
    ''' A list box only gets its enabled state and background; there is no value to set.
    ''' </summary>
    Friend Sub ActDes(ByVal ListBox As ListBox, ByVal Activar As Boolean, Optional ByVal ObjetoEnfocar As Object = Nothing)
        ListBox.Enabled = Activar
        If Activar Then
            ListBox.BackColor = SystemColors.Window
        Else
            ListBox.BackColor = SystemColors.Control
        End If
        If ObjetoEnfocar IsNot Nothing AndAlso ObjetoEnfocar.Enabled Then
            ObjetoEnfocar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Checks the Visual Basic Err object after code run under On Error Resume Next. It resets the
    ''' cursor, shows Mensaje or else the error description, and returns True; with no pending error
    ''' it returns False. Err is cleared in both cases, so a second call right after returns False.
    ''' </summary>
    Friend Function f_blnError(Optional ByRef Mensaje As String = "") As Boolean
        Cursor.Current = Cursors.Default
        If Err.Number <> 0 Then
            If Not String.IsNullOrEmpty(Mensaje) Then
                MsgBox(Mensaje, vbInformation, g_strApp)
            Else
                MsgBox(Err.Description, vbInformation, g_strApp)
            End If
            f_blnError = True
        End If
        Err.Clear()
    End Function
    ''' <summary>
    ''' Accepts KeyChar only if it appears in sCadena, with backspace and Enter always allowed, and
    ''' returns 0 otherwise. Because sCadena is ByRef, the caller's variable ends with those two
    ''' characters appended after each call.
    ''' </summary>
    Friend Function DP(ByRef sCadena As String, ByRef KeyChar As Short) As Short
        sCadena = sCadena & Chr(8) & Chr(13)
        If InStr(1, sCadena, Chr(KeyChar)) Then
            Return KeyChar
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Letter filter: Spanish letters with accents and diaeresis, parentheses, ordinal and fraction
    ''' signs, space, backspace and Enter pass; digits and other punctuation give 0.
    ''' </summary>
    Friend Function Letra(ByRef KeyChar As Short) As Short
        Dim sCadena As String
        sCadena = "ABCDEFGHIJKLMNÑOPQRSTUVWXYZabcdefghijklmnñopqrstuvwxyzáéíóúäëïöüÁÉÍÓÚÄËÏÖÜ()ºª¹²³½¼¾ "
        sCadena = sCadena & Chr(Keys.Back) & Chr(Keys.Enter)
        If InStr(1, sCadena, Chr(KeyChar)) Then
            Return KeyChar
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Left-pads the text box's own text with zeros up to Longitud and returns it: 45 with Longitud
    ''' 5 becomes 00045. Text already that long is left as is.
    ''' </summary>
    Friend Function CC(ByRef Txt As TextBox, ByRef Longitud As Integer) As String
        For i As Integer = Len(Txt.Text) To Longitud - 1 : Txt.Text = "0" & Txt.Text : Next
        Return Txt.Text
    End Function
    ''' <summary>
    ''' Capitalised Spanish month name for 1 to 12; any other value gives an empty string.
    ''' </summary>
    Public Function f_strMes(ByRef Mes As Byte) As String
        Dim res As String = ""
        Select Case Mes
            Case 12
                res = "Diciembre"
            Case 11
                res = "Noviembre"
            Case 10
                res = "Octubre"
            Case 9
                res = "Septiembre"
            Case 8
                res = "Agosto"
            Case 7
                res = "Julio"
            Case 6
                res = "Junio"
            Case 5
                res = "Mayo"
            Case 4
                res = "Abril"
            Case 3
                res = "Marzo"
            Case 2
                res = "Febrero"
            Case 1
                res = "Enero"
        End Select
        Return res
    End Function
    ''' <summary>
    ''' Lower-case variant that also maps 0 to enero, so a zero month still yields a name.
    ''' </summary>
    Public Function f_strMes1(ByRef Mes As Byte) As String
        Dim res As String = ""
        Select Case Mes
            Case 12
                res = "diciembre"
            Case 11
                res = "noviembre"
            Case 10
                res = "octubre"
            Case 9
                res = "septiembre"
            Case 8
                res = "agosto"
            Case 7
                res = "julio"
            Case 6
                res = "junio"
            Case 5
                res = "mayo"
            Case 4
                res = "abril"
            Case 3
                res = "marzo"
            Case 2
                res = "febrero"
            Case 1
                res = "enero"
            Case 0
                res = "enero"
        End Select
        Return res
    End Function
    ''' <summary>
    ''' A database null becomes an empty string; any other value goes through the implicit
    ''' conversion to String.
    ''' </summary>
    Friend Function f_strNulo(ByRef Registro As Object) As String
        Dim res As String = ""
        If Not IsDBNull(Registro) Then
            res = Registro
        End If
        Return res
    End Function
    ''' <summary>
    ''' A database null becomes 0; other values are converted to Long by assignment, which throws
    ''' for non-numeric text.
    ''' </summary>
    Friend Function f_lngNulo(ByRef Registro As Object) As Long
        If Not IsDBNull(Registro) Then
            f_lngNulo = Registro
        End If
    End Function
    ''' <summary>
    ''' Key filter for a grid-like editor exposing EditText and EditSelText: digits, Enter,
    ''' backspace and one decimal separator pass.
    ''' </summary>
    Friend Function PFGrid(ByRef dgv As Object, ByRef KeyChar As Short) As Short
        Dim sCadena, strPunto As String
        sCadena = "0123456789" & vbCr & vbBack
        ' The separator comes from the current culture. CDbl reads 1.1 by culture rules, Str
        ' writes it back with a dot and Val reads that dot. Where the dot is decimal the round
        ' trip gives 1.1. Under the comma culture set by EstablecerCulturaRegionalColombia the dot
        ' is a group separator, CDbl reads 11, and the separator becomes a comma.
        If Val(Str(CDbl("1.1"))) = 1.1 Then strPunto = "." Else strPunto = ","
        ' Key codes 46 (dot) and 44 (comma) are swapped, so either key types the culture's
        ' separator.
        If strPunto = "," And KeyChar = 46 Then KeyChar = 44
        If strPunto = "." And KeyChar = 44 Then KeyChar = 46
        sCadena = sCadena & strPunto
        If InStr(1, sCadena, Chr(KeyChar)) Then
            ' When all the edit text is selected the key replaces it, so a separator is accepted
            ' even if the old text had one; otherwise a second separator is refused.
            If dgv.EditSelText = dgv.EditText Then
                Return KeyChar
            Else
                If InStr(1, dgv.EditText, strPunto) And KeyChar = Asc(strPunto) Then
                    Return vbNullString
                Else
                    Return KeyChar
                End If
            End If
        Else
            Return vbNullString
        End If
    End Function
    ''' <summary>
    ''' Left-pads the trimmed Cadena with zeros to Longitud and also writes the result back through
    ''' ByRef: 7 with Longitud 3 gives 007. Text that is already long enough is returned untouched
    ''' and untrimmed, because the loop never runs.
    ''' </summary>
    Public Function f_strCompletarCeros(ByRef Cadena As String, ByRef Longitud As Byte) As String
        Dim i As Integer
        For i = 1 To Longitud - Len(Trim(Cadena))
            Cadena = Trim("0") & Trim(Cadena)
        Next
        f_strCompletarCeros = Cadena
    End Function
    ''' <summary>
    ''' Selects the first item whose displayed text equals CadenaBuscar ignoring case and returns
    ''' its index. With no match the selection is cleared and -1 is returned.
    ''' </summary>
    Friend Function f_intEncontrarCombo(ByVal Combo As ComboBox, ByVal CadenaBuscar As String) As Integer
        Dim blnEncontrado As Boolean = False
        Dim C As Integer
        With Combo
            For C = 0 To .Items.Count - 1
                If .Items.Item(C).ToString.ToUpper = CadenaBuscar.ToUpper Then
                    .SelectedIndex = C
                    blnEncontrado = True
                    Exit For
                End If
            Next
        End With
        If blnEncontrado Then
            f_intEncontrarCombo = Combo.SelectedIndex
        Else
            Combo.SelectedIndex = -1
            f_intEncontrarCombo = -1
        End If
    End Function
    ''' <summary>
    ''' Same search on the item data: NumeroItemData 0 compares ItemData, 1 compares ItemData1. Any
    ''' other value compares nothing, clears the selection and returns -1.
    ''' </summary>
    Friend Function f_intEncontrarCombo(ByVal Combo As ComboBox, ByVal CadenaBuscar As String, ByVal NumeroItemData As Integer) As Integer
        Dim blnEncontrado As Boolean = False
        Dim C As Integer
        For C = 0 To Combo.Items.Count - 1
            If NumeroItemData = 0 Then 'Encuentra el valor de los datos del elemento
                If ItemData(Combo, C).ToUpper = CadenaBuscar.ToUpper Then
                    Combo.SelectedIndex = C
                    blnEncontrado = True
                    Exit For
                End If
            ElseIf NumeroItemData = 1 Then
                If ItemData1(Combo, C).ToUpper = CadenaBuscar.ToUpper Then
                    Combo.SelectedIndex = C
                    blnEncontrado = True
                    Exit For
                End If
            End If
        Next
        If blnEncontrado Then
            f_intEncontrarCombo = Combo.SelectedIndex
        Else
            Combo.SelectedIndex = -1
            f_intEncontrarCombo = -1
        End If
    End Function
    ''' <summary>
    ''' Digit filter for KeyPress: it returns the key for a digit, backspace, Enter or any of
    ''' CaracteresAdicionales. Otherwise the result stays at the default Chr(0), which cancels the
    ''' key once assigned back to e.KeyChar.
    ''' </summary>
    Friend Function Entero(ByVal KeyChar As Char, Optional ByVal CaracteresAdicionales As String = "") As Char
        Dim sCadena As String = "0123456789" & vbBack & vbCr & CaracteresAdicionales
        If InStr(1, sCadena, KeyChar) Then
            Entero = KeyChar
        Else
            KeyChar = vbNullChar
        End If
    End Function
    ''' <summary>
    ''' Decimal filter for controls with Text and SelectedText, following the same separator
    ''' detection and single-separator rule as PFGrid.
    ''' </summary>
    Friend Function PF(ByRef Objeto As Object, ByRef KeyChar As Char) As Char
        Dim sCadena As String = "0123456789" & vbCr & vbBack
        'Detectar el punto o coma decimal en configuración regional (correcto)
        Dim strPunto As Char
        If Val(Str(CDbl("1.1"))) = 1.1 Then strPunto = "." Else strPunto = ","

        ' Revisar coma decimal en configuración regional (Algunos no registran la coma y en su lugar ponen punto)
        If strPunto = "," And KeyChar = "." Then KeyChar = ","
        If strPunto = "." And KeyChar = "," Then KeyChar = "."

        sCadena = sCadena & strPunto
        If InStr(1, sCadena, KeyChar) Then
            If Objeto.SelectedText = Objeto.text Then
                Return KeyChar
            Else
                If InStr(1, Objeto.Text, strPunto) And KeyChar = strPunto Then
                    Return vbNullChar
                Else
                    Return KeyChar
                End If
            End If
        Else
            Return vbNullChar
        End If
    End Function
    ''' <summary>
    ''' Moves focus to Enfocar on Enter. With Vacio True it moves even from an empty control.
    ''' Otherwise it needs non-blank text and AutoTab True, so a required field keeps focus until it
    ''' is filled.
    ''' </summary>
    Public Sub EC(ByRef Objeto As Object, ByVal KeyChar As Char, ByVal Enfocar As Object, Optional ByRef Vacio As Boolean = False, Optional ByRef AutoTab As Boolean = True)
        If Vacio And Asc(KeyChar) = 13 Then
            Enfocar.Focus()
        Else
            If Trim(Objeto.text) <> "" And Asc(KeyChar) = 13 And AutoTab Then Enfocar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same rule, but a Tab keystroke is sent, so focus follows the form's tab order instead of a
    ''' named control.
    ''' </summary>
    Public Sub EC(ByRef Objeto As Object, ByVal KeyChar As Char, Optional ByRef Vacio As Boolean = False, Optional ByRef AutoTab As Boolean = True)
        If Vacio And Asc(KeyChar) = 13 Then
            SendKeys.Send("{tab}")
        Else
            If Trim(Objeto.text) <> "" And Asc(KeyChar) = 13 And AutoTab Then SendKeys.Send("{tab}")
        End If
    End Sub
    ''' <summary>
    ''' On entry it selects all text and shows the Info background. It is late bound with errors
    ''' ignored so it can be attached to any control, and disabled controls are left untouched.
    ''' </summary>
    Friend Sub GotFocus(ByRef Objeto As Object)
        On Error Resume Next
        If Not Objeto.Enabled Then Exit Sub
        Objeto.selectall()
        Objeto.BackColor = SystemColors.Info
        Objeto.ForeColor = SystemColors.WindowText
    End Sub
    ''' <summary>
    ''' Event-handler signature so one handler can be wired to many controls.
    ''' </summary>
    Public Sub GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        GotFocus(sender)
    End Sub
    ''' <summary>
    ''' Sets Checked on the sender as soon as it receives focus; the sender must expose Checked.
    ''' </summary>
    Friend Sub GotfocusChecked(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.Checked = True
    End Sub
    ''' <summary>
    ''' Restores colours, trims the text and clears the selection. The background returns to Window
    ''' only for enabled controls, so a control disabled while focused keeps the grey set by Des or
    ''' ActDes.
    ''' </summary>
    Friend Sub LostFocus(ByRef Objeto As Object)
        On Error Resume Next
        With Objeto
            .ForeColor = SystemColors.WindowText
            .BackColor = IIf(Objeto.Enabled, SystemColors.Window, .BackColor)
            .Text = Trim(.Text)
            .Selectionlength = 0
        End With
    End Sub
    Public Sub LostFocus(sender As Object, e As EventArgs)
        LostFocus(sender)
    End Sub
    ''' <summary>
    ''' Like LostFocus, then replaces non-numeric text, empty text included, with 0.
    ''' </summary>
    Public Sub LostFocus0(sender As Object, e As EventArgs)
        LostFocus(sender)
        If Not IsNumeric(sender.Text) Then sender.Text = 0
    End Sub

    ''' <summary>
    ''' KeyPress handlers pair a filter with EC. The Requerido ones advance on Enter only when the
    ''' control has text; the NoRequerido ones always advance. Enter passes the Entero and PF
    ''' filters, so EC still sees it.
    ''' </summary>
    Public Sub EnteroRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = Entero(e.KeyChar)
        pg.EC(sender, e.KeyChar)
    End Sub
    Public Sub EnteroNoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = Entero(e.KeyChar)
        pg.EC(sender, e.KeyChar, True)
    End Sub
    ''' <summary>
    ''' Decimal versions of the pair above, filtering through PF.
    ''' </summary>
    Public Sub pfRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = PF(sender, e.KeyChar)
        pg.EC(sender, e.KeyChar)
    End Sub
    Public Sub pfNoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.KeyChar = PF(sender, e.KeyChar)
        pg.EC(sender, e.KeyChar, True)
    End Sub
    ''' <summary>
    ''' Enter moves on only when the text parses as a date under the current culture.
    ''' </summary>
    Public Sub FechaRequerida(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If IsDate(sender.Text) And Asc(e.KeyChar) = 13 Then SendKeys.Send("{tab}")
    End Sub
    ''' <summary>
    ''' Enter always moves on, whatever the text.
    ''' </summary>
    Public Sub FechaNoRequerida(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then SendKeys.Send("{tab}")
    End Sub
    ''' <summary>
    ''' EC runs before the Enter character is replaced with Chr(0), so focus moves and the Enter is
    ''' not typed into the control.
    ''' </summary>
    Public Sub TextoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        pg.EC(sender, e.KeyChar)
        e.KeyChar = IIf(e.KeyChar = Chr(13), vbNullChar, e.KeyChar)
    End Sub
    Public Sub TextoNoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        pg.EC(sender, e.KeyChar, True)
        e.KeyChar = IIf(e.KeyChar = Chr(13), vbNullChar, e.KeyChar)
    End Sub
    ''' <summary>
    ''' KeyDown variants: Enter's key code 13 converts to Chr(13), so EC treats it like the KeyPress
    ''' Enter.
    ''' </summary>
    Public Sub TextoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        pg.EC(sender, Chr(e.KeyCode))
    End Sub
    Public Sub TextoNoRequerido(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        pg.EC(sender, Chr(e.KeyCode), True)
    End Sub
    ''' <summary>
    ''' Unconditional Enter-to-Tab for KeyPress and, below, KeyDown.
    ''' </summary>
    Public Sub KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Return) Then SendKeys.Send("{tab}")
    End Sub
    Public Sub KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{tab}")
    End Sub
    ''' <summary>
    ''' The ItemData helpers read the ItemData or ItemData1 member of a list item by late binding,
    ''' so items must be objects exposing those members; a plain string item raises an error.
    ''' Overloads without Indice use SelectedIndex and throw when nothing is selected (index -1).
    ''' </summary>
    Friend Function ItemData(ByRef ComboBox As ComboBox) As String
        Return ComboBox.Items.Item(ComboBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef ComboBox As ComboBox, ByVal Indice As Integer) As String
        Return ComboBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData(ByRef ComboBox As SySObjects.SySComboBox) As String
        Return ComboBox.Items.Item(ComboBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef ComboBox As SySObjects.SySComboBox, ByVal Indice As Integer) As String
        Return ComboBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData1(ByRef ComboBox As ComboBox) As String
        Return ComboBox.Items.Item(ComboBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef ComboBox As ComboBox, ByVal Indice As Integer) As String
        Return ComboBox.Items.Item(Indice).ItemData1
    End Function
    Friend Function ItemData1(ByRef ComboBox As SySObjects.SySComboBox) As String
        Return ComboBox.Items.Item(ComboBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef ComboBox As SySObjects.SySComboBox, ByVal Indice As Integer) As String
        Return ComboBox.Items.Item(Indice).ItemData1
    End Function
    Friend Function ItemData(ByRef ListBox As ListBox) As String
        Return ListBox.Items.Item(ListBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef ListBox As ListBox, ByVal Indice As Integer) As String
        Return ListBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData(ByRef ListBox As SySObjects.SySListBox) As String
        Return ListBox.Items.Item(ListBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef ListBox As SySObjects.SySListBox, ByVal Indice As Integer) As String
        Return ListBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData1(ByRef ListBox As ListBox) As String
        Return ListBox.Items.Item(ListBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef ListBox As ListBox, ByVal Indice As Integer) As String
        Return ListBox.Items.Item(Indice).ItemData1
    End Function
    Friend Function ItemData1(ByRef ListBox As SySObjects.SySListBox) As String
        Return ListBox.Items.Item(ListBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef ListBox As SySObjects.SySListBox, ByVal Indice As Integer) As String
        Return ListBox.Items.Item(Indice).ItemData1
    End Function
    Friend Function ItemData(ByRef CheckedListBox As CheckedListBox) As String
        Return CheckedListBox.Items.Item(CheckedListBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef CheckedListBox As CheckedListBox, ByVal Indice As Integer) As String
        Return CheckedListBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData(ByRef CheckedListBox As SySObjects.SySCheckedListBox) As String
        Return CheckedListBox.Items.Item(CheckedListBox.SelectedIndex).ItemData
    End Function
    Friend Function ItemData(ByRef CheckedListBox As SySObjects.SySCheckedListBox, ByVal Indice As Integer) As String
        Return CheckedListBox.Items.Item(Indice).ItemData
    End Function
    Friend Function ItemData1(ByRef CheckedListBox As CheckedListBox) As String
        Return CheckedListBox.Items.Item(CheckedListBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef CheckedListBox As CheckedListBox, ByVal Indice As Integer) As String
        Return CheckedListBox.Items.Item(Indice).ItemData1
    End Function
    Friend Function ItemData1(ByRef CheckedListBox As SySObjects.SySCheckedListBox) As String
        Return CheckedListBox.Items.Item(CheckedListBox.SelectedIndex).ItemData1
    End Function
    Friend Function ItemData1(ByRef CheckedListBox As SySObjects.SySCheckedListBox, ByVal Indice As Integer) As String
        Return CheckedListBox.Items.Item(Indice).ItemData1
    End Function
    ''' <summary>
    ''' Converts h:mm or hh:mm text to total minutes. The last two characters are minutes and
    ''' everything before the separator is hours, so 08:30 gives 480 + 30 = 510 and 1:05 gives 65.
    ''' Empty text returns 0; text of two characters or fewer is read as minutes alone.
    ''' </summary>
    Public Function f_lngMinuto(ByVal strHora As String) As Long
        If strHora <> "" Then
            Dim _Minuto As Byte = CByte(Right(strHora, 2))
            Dim _Horas As Long
            If Len(strHora) > 2 Then _Horas = Val(Left(strHora, Len(strHora) - 3)) * 60
            Return _Horas + _Minuto
        End If
    End Function
    ''' <summary>
    ''' Inverse of f_lngMinuto: 510 gives 08:30 and 65 gives 01:05. Hours are not wrapped at 24, so
    ''' 1500 gives 25:00. The minutes are the fractional hour times 60, rounded by CLng.
    ''' </summary>
    Public Function f_strHora(ByVal lngMinuto As Long) As String
        Dim value1 As Int64 = lngMinuto \ 60
        Dim value2 As Int64 = CLng((lngMinuto / 60 - lngMinuto \ 60) * 60)
        If value2 = 0 Then
            Return IIf(value1 < 10, "0" & CStr(value1), value1) & ":00"
        Else
            If value2 < 10 Then
                Return IIf(value1 < 10, "0" & CStr(value1), value1) & ":0" & value2
            Else
                Return IIf(value1 < 10, "0" & CStr(value1), value1) & ":" & value2
            End If
        End If
    End Function
    ''' <summary>
    ''' Formats the time of Hora either as 24-hour HH:mm or as a hand-built 12-hour hh:mm AM/PM:
    ''' 13:05 gives 01:05 PM and 00:40 gives 12:40 AM. Any other Tipo returns an empty string.
    ''' </summary>
    Friend Function f_strHora(ByVal Hora As Date, ByVal Tipo As TipoHora) As String
        Dim Resultado As Object = "" : Dim HoraTmp As Object = "" : Dim AmPm As Object = "" : Dim Minuto As String = ""
        Minuto = Hora.Minute.ToString()
        HoraTmp = Hora.Hour.ToString()
        If Tipo = TipoHora.HoraSinAMPM Then
            Resultado = Format(Hora, "HH:mm")
        ElseIf Tipo = TipoHora.HoraAMPM Then
            If Hora.Hour >= 12 Then
                AmPm = "PM"
            Else
                AmPm = "AM"
            End If
            If HoraTmp = "0" Then
                HoraTmp = "12" : End If
            ' Hours 13 to 23 drop by 12; hour 12 stays 12 and is already marked PM above.
            If Val(HoraTmp) > 12 Then HoraTmp = Val(HoraTmp) - 12
            If Val(HoraTmp) >= 1 And Val(HoraTmp) < 10 Then HoraTmp = "0" & HoraTmp
            If Minuto < 10 Then Minuto = "0" & Minuto
            Resultado = HoraTmp & ":" & Minuto & " " & AmPm
        End If
        Return Resultado
    End Function
    Public Function f_CheckState(ByVal Valor As Boolean) As CheckState
        If Valor Then Return CheckState.Checked Else Return CheckState.Unchecked
    End Function
    ''' <summary>
    ''' Maps a check box's state to one of two caller-given strings; Indeterminate counts as
    ''' unchecked.
    ''' </summary>
    Friend Function f_CheckState(ByVal chk As CheckBox, ByVal RetornarChecked As String, ByVal RetornasUnChecked As String) As String
        If chk.CheckState = CheckState.Checked Then Return RetornarChecked Else Return RetornasUnChecked
    End Function
    ''' <summary>
    ''' Hashes the UTF-8 bytes of str and returns 32 lower-case hex characters, each byte padded to
    ''' two digits, so byte 10 becomes 0a. Expiracion compares stored values against this output, so
    ''' the format must not change.
    ''' </summary>
    Public Function MD5(ByVal str As String) As String
        ' Esta funcion nos genera el hash MD5 de la cadena que le pasemos
        Dim md5obj As New MD5CryptoServiceProvider
        Dim bytesToHash() As Byte = Encoding.UTF8.GetBytes(str)
        bytesToHash = md5obj.ComputeHash(bytesToHash)
        md5obj.Clear()
        Dim val As String = ""
        For i As Int32 = 0 To bytesToHash.Length - 1
            val += bytesToHash(i).ToString("x").PadLeft(2, "0")
        Next
        Return val
    End Function
    ''' <summary>
    ''' A database null becomes 0; other values are converted to Double by assignment.
    ''' </summary>
    Friend Function f_dblNulo(ByRef Registro As Object) As Double
        If Not IsDBNull(Registro) Then
            f_dblNulo = Registro
        End If
    End Function
    ''' <summary>
    ''' Object overload: a database null gives 0, anything else is converted to Double by
    ''' assignment. It is the one picked for cell values and Double arguments.
    ''' </summary>
    Friend Function f_Val(ByVal Objeto As Object) As Double
        If Not IsDBNull(Objeto) Then
            f_Val = Objeto
        End If
    End Function
    ''' <summary>
    ''' String overload: Nothing, empty or non-numeric text gives 0. Otherwise Str writes the number
    ''' with a dot and Val reads it back, which yields a value independent of the culture's
    ''' separator.
    ''' </summary>
    Friend Function f_Val(ByVal Cadena As String) As Double
        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0.0
        End If
        Return Val(Str(Cadena))
    End Function
    ''' <summary>
    ''' Score out of 10 where more is better: Cadena times 10 over meta, rounded to one decimal and
    ''' clamped to 0..10. 45 against 50 gives 9; 60 against 50 gives 12, capped at 10; the exact
    ''' text 0 gives 0.
    ''' </summary>
    Friend Function f_puntos(ByVal Cadena As String, ByVal meta As String) As Double
        Dim puntaje As Double
        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0.0
        Else
            puntaje = (f_Val(Cadena) * 10) / f_Val(meta)
            If Cadena = "0" Then
                puntaje = 0
            Else
                puntaje = Math.Round(puntaje, 1)
            End If

            If puntaje > 10 Then
                puntaje = 10
            End If
            If puntaje < 0 Then
                puntaje = 0
            End If
        End If
        Return puntaje
    End Function
    ''' <summary>
    ''' Score where less is better: the tens cancel to meta over Cadena times 10. Meta 5 with 10
    ''' gives 5, and a zero value gives 10. Only negatives are raised to 0; larger results are
    ''' returned as computed, e.g. 4 against 5 gives 12.5.
    ''' </summary>
    Friend Function f_puntos1(ByVal Cadena As String, ByVal meta As String) As Double
        Dim minimo, ptjmj As Int32
        Dim puntaje As Double
        ptjmj = 10
        minimo = meta * 3

        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0.0
        Else
            puntaje = ((ptjmj * meta) / ((Cadena * ptjmj))) * ptjmj
            If Cadena = 0 Then
                puntaje = 10
            Else
                puntaje = Math.Round(puntaje, 1)
            End If
            If puntaje < 0 Then
                puntaje = 0
            End If
        End If
        Return puntaje
    End Function
    ''' <summary>
    ''' Score falling linearly from 8 to 0 as the value goes from 0 to 10, computed as 8 minus
    ''' Cadena times 0.8. A value of 5 gives 4, and 10 or more gives 0. An exact zero is
    ''' special-cased to 10 rather than 8.
    ''' </summary>
    Friend Function f_puntos2(ByVal Cadena As String, ByVal meta As String) As Double

        Dim ptjmj, maximo As Int32
        Dim puntaje As Double
        ptjmj = 10
        maximo = 8

        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0.0
        Else
            puntaje = maximo - (((f_Val(Cadena)) * maximo) / ptjmj)
            If Cadena = 0 Then
                puntaje = 10
            Else
                puntaje = Math.Round(puntaje, 1)
            End If
            If puntaje > 10 Then
                puntaje = 10
            End If
            If puntaje < 0 Then
                puntaje = 0
            End If
        End If
        Return puntaje

    End Function
    ''' <summary>
    ''' Score for closeness to meta: 10 minus the distance divided by a step that grows with meta's
    ''' order of magnitude (0.1 up to 1, 1 up to 10, 10 up to 100, and so on). With meta 50 the step
    ''' is 10, so 45 gives 9.5 and 80 gives 7; the result is clamped to 0..10.
    ''' </summary>
    Friend Function f_puntos3(ByVal Cadena As String, ByVal meta As String) As Double
        Dim puntaje As Double
        Dim Dif As Double
        Dim ptjmj As Int32
        Dim valadd As Double
        ptjmj = 10

        If f_Val(meta) <= 1 Then
            valadd = 0.1
        ElseIf f_Val(meta) > 1 And f_Val(meta) <= 10 Then
            valadd = 1
        ElseIf f_Val(meta) > 10 And f_Val(meta) <= 100 Then
            valadd = 10
        ElseIf f_Val(meta) > 100 And f_Val(meta) <= 1000 Then
            valadd = 100
        ElseIf f_Val(meta) > 1000 And f_Val(meta) <= 10000 Then
            valadd = 1000
        ElseIf f_Val(meta) > 10000 And f_Val(meta) <= 100000 Then
            valadd = 10000
        ElseIf f_Val(meta) > 100000 And f_Val(meta) <= 1000000 Then
            valadd = 100000
        End If

        If Cadena Is Nothing Or Cadena = "" Or Not IsNumeric(Cadena) Then
            Return 0.0
        Else
            Dif = f_Val(meta) - f_Val(Cadena)
            If Dif = 0 Then
                puntaje = 10
            ElseIf Dif < 0 Then
                puntaje = ptjmj - ((f_Val(Cadena) - f_Val(meta)) / valadd)
            ElseIf Dif > 0 Then
                puntaje = ptjmj - ((f_Val(meta) - f_Val(Cadena)) / valadd)
            End If
        End If
        If puntaje > 10 Then
            puntaje = 10
        End If
        If puntaje < 0 Then
            puntaje = 0
        End If
        Return puntaje
    End Function
    ''' <summary>
    ''' Entity names in the list pass without a query. Any other name needs an active row in
    ''' licencias whose cedula matches g_strinfoEntidad. Otherwise a notice is shown, the shared
    ''' connection cn is closed and End stops the whole application at once.
    ''' </summary>
    Public Sub f_licencia(ByRef g_strNombreEntidad, ByRef g_strinfoEntidad)
        If Not (g_strNombreEntidad = "EMPRESA DE EJEMPLO" _
                Or g_strNombreEntidad = "CLIENTE 01" _
                Or g_strNombreEntidad = "CLIENTE 02" _
                Or g_strNombreEntidad = "CLIENTE 03" _
                Or g_strNombreEntidad = "CLIENTE 04" _
                Or g_strNombreEntidad = "CLIENTE 05" _
                Or g_strNombreEntidad = "CLIENTE 06" _
                Or g_strNombreEntidad = "CLIENTE 07" _
                Or g_strNombreEntidad = "CLIENTE 08" _
                Or g_strNombreEntidad = "CLIENTE 09" _
                Or g_strNombreEntidad = "CLIENTE 10" _
                Or g_strNombreEntidad = "CLIENTE 11" _
                Or g_strNombreEntidad = "CLIENTE 12" _
                Or g_strNombreEntidad = "CLIENTE 13" _
                Or g_strNombreEntidad = "CLIENTE 14" _
                Or g_strNombreEntidad = "CLIENTE 15" _
                Or g_strNombreEntidad = "CLIENTE 16" _
                Or g_strNombreEntidad = "CLIENTE 17" _
                Or g_strNombreEntidad = "CLIENTE 18" _
                Or g_strNombreEntidad = "CLIENTE 19" _
                Or g_strNombreEntidad = "CLIENTE 20" _
                Or g_strNombreEntidad = "CLIENTE 21" _
                Or g_strNombreEntidad = "CLIENTE 22" _
                Or g_strNombreEntidad = "CLIENTE 23" _
                Or g_strNombreEntidad = "CLIENTE 24" _
                Or g_strNombreEntidad = "CLIENTE 25" _
                Or g_strNombreEntidad = "CLIENTE 26" _
                Or g_strNombreEntidad = "CLIENTE 27" _
                Or g_strNombreEntidad = "CLIENTE 28" _
                Or g_strNombreEntidad = "CLIENTE 29" _
                Or g_strNombreEntidad = "CLIENTE 30" _
                Or g_strNombreEntidad = "CLIENTE 31" _
                Or g_strNombreEntidad = "CLIENTE 32" _
                Or g_strNombreEntidad = "CLIENTE 33" _
                Or g_strNombreEntidad = "CLIENTE 34" _
                Or g_strNombreEntidad = "CLIENTE 35" _
                Or g_strNombreEntidad = "CLIENTE 36" _
                Or g_strNombreEntidad = "CLIENTE 37" _
                Or g_strNombreEntidad = "CLIENTE 38") _
                Then

            ' Single quotes in the identifier are doubled before it is placed in the SQL text.
            If f_dtDataTable("SELECT * FROM licencias WHERE activo='S' and cedula = ' " & Replace(g_strinfoEntidad & "", "'", "''") & "'", g_strConexion1).Rows.Count = 0 Then
                MsgBox("Atención, Usted no está autorizado para usar este software." & vbNewLine & vbNewLine & _
                       "Si desea adquirirlo comuníquese a los télefonos (000)0000000, Celular: 3000000000." & vbNewLine & vbNewLine & _
                       "Página Web: www.proveedor.example", vbInformation, g_strApp)
                cn.Close()
                End
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the same notice, closes cn and ends the application whenever the current month number
    ''' is 8 or higher, whatever the year.
    ''' </summary>
    Public Sub f_licencia1(ByRef g_strNombreEntidad)
        If DateAndTime.Month(Now()) >= 8 Then
            MsgBox("Atención, Usted no está autorizado para usar este software." & vbNewLine & vbNewLine & _
                   "Si desea adquirirlo comuníquese a los télefonos (000)0000000, Celular: 3000000000." & vbNewLine & vbNewLine & _
                   "Página Web: www.distribuidor.example", vbInformation, g_strApp)
            cn.Close()
            End
        End If
    End Sub

    ''' <summary>
    ''' Builds an SQL date literal from a control's Text: quoted yyyyMMdd, unquoted when
    ''' blnIncluyeComilla is False, or the word NULL for empty, unparsable or NULL text. Any
    ''' exception, such as an argument without a Text member, also yields NULL.
    ''' </summary>
    Friend Function f_dtmFecha(ByVal Fecha As Object, Optional ByVal blnIncluyeComilla As Boolean = True) As String
        Try
            Dim Resultado As String = ""
            If Fecha.text = "" Or Fecha.ToString.Length = 0 Or Fecha.ToString.ToUpper = "NULL" Then Return "NULL"
            Resultado = Fecha.text
            If Not IsDate(Resultado) Then
                Return "NULL"
            ElseIf blnIncluyeComilla Then
                Resultado = "'" & Format(CDate(Resultado), "yyyyMMdd") & "'"
            Else
                Resultado = Format(CDate(Resultado), "yyyyMMdd")
            End If
            Return Resultado
        Catch ex As Exception
            Return "NULL"
        End Try
    End Function

    ''' <summary>
    ''' Culture-independent number text for SQL. Str always writes a dot decimal but drops the
    ''' leading zero below 1, so 1 is added and the first 1 replaced by 0: 0.25 becomes 1.25 and
    ''' then 0.25. The sign is handled apart, so -0.25 gives -0.25.
    ''' </summary>
    Friend Function f_Str(ByVal Numero As Double) As String
        Dim strNumero As String = ""
        Dim Negativo As Boolean = Numero < 0
        Numero = Math.Abs(f_Val(Numero))

        If f_Val(Numero) < 1 Then
            strNumero = Replace(Str(Numero + 1).Trim, "1", "0", 1, 1)
        Else
            strNumero = Str(Numero)
        End If
        If Negativo Then Return "-" & strNumero.Trim Else Return strNumero.Trim
    End Function

    ''' <summary>
    ''' Same conversion for late-bound values such as grid cells; the comparison with 0 and Math.Abs
    ''' run by late binding.
    ''' </summary>
    Friend Function f_Str(ByVal Numero As Object) As String
        Dim strNumero As String = ""
        Dim Negativo As Boolean = Numero < 0
        Numero = Math.Abs(f_Val(Numero))

        If f_Val(Numero) < 1 Then
            strNumero = Replace(Str(Numero + 1).Trim, "1", "0", 1, 1)
        Else
            strNumero = Str(Numero)
        End If
        If Negativo Then Return "-" & strNumero.Trim Else Return strNumero.Trim
    End Function
    ''' <summary>
    ''' Serialises the image as BMP through a new temporary file and reads every byte back; the BMP
    ''' bytes can be loaded again by Bytes2Image.
    ''' </summary>
    Public Function Image2Bytes(ByVal img As Image) As Byte()
        Dim TempFile As String = System.IO.Path.GetTempFileName()
        Dim tmp As New FileStream(TempFile, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        img.Save(tmp, ImageFormat.Bmp)
        tmp.Position = 0
        Dim len As Integer = tmp.Length
        Dim bytes(len - 1) As Byte
        tmp.Read(bytes, 0, len)
        tmp.Close()
        Return bytes
    End Function


    ''' <summary>
    ''' Rebuilds a Bitmap from bytes. Nothing in, or data that cannot be decoded, gives Nothing,
    ''' since construction errors are swallowed.
    ''' </summary>
    Public Function Bytes2Image(ByVal bytes() As Byte) As Image
        If bytes Is Nothing Then
            Return Nothing
        End If
        Dim tmp As New MemoryStream(bytes)
        Dim img As Bitmap = Nothing
        Try
            img = New Bitmap(tmp)
        Catch ex As Exception
        End Try
        Return img
    End Function
    ''' <summary>
    ''' Same round trip for icons, in the format written by Icon.Save.
    ''' </summary>
    Public Function Icon2Bytes(ByVal img As Icon) As Byte()
        Dim TempFile As String = System.IO.Path.GetTempFileName()
        Dim tmp As New FileStream(TempFile, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        img.Save(tmp)
        tmp.Position = 0
        Dim len As Integer = tmp.Length
        Dim bytes(len - 1) As Byte
        tmp.Read(bytes, 0, len)
        tmp.Close()
        Return bytes
    End Function


    ''' <summary>
    ''' Icon counterpart of Bytes2Image, with the same Nothing results.
    ''' </summary>
    Public Function Bytes2Icon(ByVal bytes() As Byte) As Icon
        If bytes Is Nothing Then
            Return Nothing
        End If
        Dim tmp As New MemoryStream(bytes)
        Dim img As Icon = Nothing
        Try
            img = New Icon(tmp)
        Catch ex As Exception
        End Try
        Return img
    End Function
    ''' <summary>
    ''' Sums the cells of the inclusive rectangle from (Row, Col) to (Row1, Col1); DataGridView.Item
    ''' takes the column first. Null or empty cells count as 0, and a start past the end gives an
    ''' empty loop and 0.
    ''' </summary>
    Friend Function f_dblCalcularTotal(ByVal DataGridView As DataGridView, ByVal Row As Integer, ByVal Col As Integer _
                                   , ByVal Row1 As Integer, ByVal Col1 As Integer) As Double

        Dim dblTotal As Double = 0
        For R As Integer = Row To Row1
            For C As Integer = Col To Col1
                dblTotal += f_Val(DataGridView.Item(C, R).Value)
            Next
        Next
        Return dblTotal
    End Function
    ''' <summary>
    ''' Disposes each DataSet in turn; a failing entry, such as Nothing, is skipped without stopping
    ''' the rest.
    ''' </summary>
    Friend Sub dsCerrar(ByVal ParamArray Objeto() As DataSet)
        On Error Resume Next
        If UBound(Objeto) >= 0 Then
            For c As Integer = 0 To UBound(Objeto)
                Objeto(c).Dispose()
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Same for DataTables.
    ''' </summary>
    Friend Sub dtCerrar(ByVal ParamArray Objeto() As DataTable)
        On Error Resume Next
        If UBound(Objeto) >= 0 Then
            For c As Integer = 0 To UBound(Objeto)
                Objeto(c).Dispose()
            Next
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Finds the month length by testing day/month/year text from 28 up: February of a common year
    ''' accepts 28 and rejects 29, giving 28; April stops at 31, giving 30. The test needs the
    ''' culture to read the day first, as the dd/MM/yyyy pattern from
    ''' EstablecerCulturaRegionalColombia does; otherwise day 28 already fails and 27 is returned.
    ''' </summary>
    Friend Function f_intUltimoDia(ByVal Año As Integer, ByVal Mes As Integer) As Integer
        Dim UltimoDia As Byte = 28
        Dim FechaTemp As Byte
        Do
            If IsDate(UltimoDia & "/" & Mes & "/" & Año) Then
                FechaTemp = UltimoDia
            Else
                FechaTemp = UltimoDia - 1
                Exit Do
            End If
            UltimoDia += 1
        Loop Until UltimoDia > 32
        Return FechaTemp
    End Function
    ''' <summary>
    ''' Sets the bar to valor as a percentage of intTotal (25 of 200 gives 12.5, stored as 12) and
    ''' writes Etiqueta into the item named lblMensaje, which must exist on the same ToolStrip.
    ''' DoEvents lets the bar repaint during a long loop on the UI thread and also runs other queued
    ''' events. A zero total leaves the value unchanged.
    ''' </summary>
    Friend Sub pgbValor(ByVal ProgressBar As ToolStripProgressBar, ByVal valor As Integer, ByVal intTotal As Integer, Optional ByVal Etiqueta As String = "")
        If Not (intTotal = 0) Then ProgressBar.Value = (valor / intTotal) * 100
        ProgressBar.GetCurrentParent.Items("lblMensaje").Text = Etiqueta
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' ProgressBar overload; the label is optional and only written when given.
    ''' </summary>
    Friend Sub pgbValor(ByVal ProgressBar As ProgressBar, ByVal valor As Integer, ByVal intTotal As Integer, Optional ByVal Etiqueta As String = "", Optional ByRef lbl As Label = Nothing)
        If Not (intTotal = 0) Then ProgressBar.Value = (valor / intTotal) * 100
        If Not (lbl Is Nothing) Then lbl.Text = Etiqueta
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Formats a Date, or a string that parses as a date, with Style (default yyyyMMdd); database
    ''' null, empty text and anything else give an empty string.
    ''' </summary>
    Friend Function f_strFormatoFecha(ByRef Fecha As Object, Optional ByVal Style As String = "yyyyMMdd") As String
        Dim strResultado As String = ""
        If Not IsDBNull(Fecha) Then
            If TypeName(Fecha) = "Date" Then
                strResultado = Format(CDate(Fecha), Style)
            ElseIf TypeName(Fecha) = "String" AndAlso Fecha <> "" AndAlso IsDate(Fecha) Then
                strResultado = Format(CDate(Fecha), Style)
            End If
        End If
        Return strResultado
    End Function
    ''' <summary>
    ''' Date text to yyyy-MM-dd, quoted when asked, or NULL when it does not parse.
    ''' </summary>
    Friend Function f_strFormatoFecha1(ByVal Fecha As String, ByVal Comilla As Boolean) As String
        Dim strResultado As String = ""
        Dim strComilla As String
        strComilla = IIf(Comilla, "'", "")
        If Not (IsDate(Fecha)) Then
            strResultado = "NULL"
        Else
            strResultado = strComilla & Format(CDate(Fecha), "yyyy-MM-dd") & strComilla
        End If

        Return strResultado
    End Function
    ''' <summary>
    ''' Chooses the literal layout by g_strTipoServidor: yyyy-MM-dd for Firebird and PostgreSQL,
    ''' yyyyMMdd for SQL Server. Invalid dates give NULL, and an unrecognised server type gives an
    ''' empty string even for a valid date.
    ''' </summary>
    Friend Function f_strFormatoFecha(ByVal Fecha As String, ByVal Comilla As Boolean) As String
        Dim strResultado As String = ""
        Dim strComilla As String
        strComilla = IIf(Comilla, "'", "")
        If Not IsDate(Fecha) Then
            strResultado = "NULL"
        ElseIf g_strTipoServidor = "FIREBIRDSQL" Or g_strTipoServidor = "POSTGRESQL" Then
            strResultado = strComilla & Format(CDate(Fecha), "yyyy-MM-dd") & strComilla
        ElseIf g_strTipoServidor = "SQL SERVER" Then
            strResultado = strComilla & Format(CDate(Fecha), "yyyyMMdd") & strComilla
        End If
        Return strResultado
    End Function
    ''' <summary>
    ''' Same year and month with the last day found by f_intUltimoDia; the time of day is dropped.
    ''' </summary>
    Friend Function f_dtmFechaUltimoDia(ByVal dtmFecha As DateTime) As DateTime
        Dim Año As Integer = DateAndTime.Year(dtmFecha)
        Dim Mes As Integer = DateAndTime.Month(dtmFecha)
        Dim intUltimoDia As Integer = f_intUltimoDia(Año, Mes)
        Dim dtmResultado As DateTime
        dtmResultado = New DateTime(Año, Mes, intUltimoDia)
        Return dtmResultado
    End Function
    ''' <summary>
    ''' Reports the pointer size of the running process: x86 for 4 bytes, x64 for 8, empty
    ''' otherwise. A 32-bit process on a 64-bit system reports x86.
    ''' </summary>
    Friend Function f_strArquitecturaOS() As String
        Dim strResultado As String = ""
        Select Case System.IntPtr.Size
            Case 4
                strResultado = "x86"
            Case 8
                strResultado = "x64"
        End Select
        Return strResultado
    End Function

    ''' <summary>
    ''' Reads one field of the running assembly's file version resource, chosen by letter in either
    ''' case; unknown letters fall back to the version in parentheses. Errors are ignored and leave
    ''' the result unset.
    ''' </summary>
    Friend Function VersionPrograma(Optional ByVal strTipo As String = "V") As String
        On Error Resume Next
        ' Diferentes tipos de retorno de versio
        ' "V" para version "C" para copyrigth 
        ' "T" para trademark "E" para empresa
        ' "N" para nombre del producto
        ' "D" para la descripcion

        Dim strNombrePrograma As String

        strNombrePrograma = Reflection.Assembly.GetExecutingAssembly.Location

        Select Case strTipo.ToString.ToUpper
            Case "V"
                VersionPrograma = " (" & FileVersionInfo.GetVersionInfo(strNombrePrograma).FileVersion & ")"
            Case "C"
                VersionPrograma = FileVersionInfo.GetVersionInfo(strNombrePrograma).LegalCopyright
            Case "T"
                VersionPrograma = FileVersionInfo.GetVersionInfo(strNombrePrograma).LegalTrademarks
            Case "N"
                VersionPrograma = FileVersionInfo.GetVersionInfo(strNombrePrograma).ProductName
            Case "E"
                VersionPrograma = FileVersionInfo.GetVersionInfo(strNombrePrograma).CompanyName
            Case "D"
                VersionPrograma = FileVersionInfo.GetVersionInfo(strNombrePrograma).FileDescription
            Case Else
                VersionPrograma = " (" & FileVersionInfo.GetVersionInfo(strNombrePrograma).FileVersion & ")"
        End Select
        On Error GoTo 0
    End Function
    Class Expiracion
        Friend FechaInicio As String
        Friend FechaFinal As String
        Friend Tabla As String
        Private Sub VerificarCampos()
            ' When the schema lookup for column c1 in Tabla succeeds, three columns sized for the
            ' 32-character hashes are added and every row is stamped with the current hashes and
            ' N, all in one transaction on cn.
            If f_blnEncontrado("INFORMATION_SCHEMA.COLUMNS", "table_name ='" & Tabla & "'  AND column_name ='c1'", "column_name", g_strConexion) Then
                g_Tran = cn.BeginTransaction
                f_intSQL("ALTER TABLE " & Tabla & " ADD c1 varchar(32) ", cn, g_Tran)
                f_intSQL("ALTER TABLE " & Tabla & " ADD c2 varchar(32) ", cn, g_Tran)
                f_intSQL("ALTER TABLE " & Tabla & " ADD c3 varchar(32) ", cn, g_Tran)
                f_intSQL("UPDATE " & Tabla & " SET c1 ='" & MD5(FechaInicio) & "', c2 ='" & MD5(FechaFinal) & "', c3 ='" & MD5("N") & "'", cn, g_Tran)
                g_Tran.Commit()
            End If
        End Sub
        Friend Function Expirado() As Boolean
            Dim blnExpirado As Boolean = True
            VerificarCampos()
            ' Only the first row is read.
            Dim dt As DataTable = f_dtDataTable("SELECT * FROM " & Tabla, g_strConexion)
            If dt.Rows.Count = 0 Then Return blnExpirado
            If dt.Rows(0).Item("c3") = MD5("I") Then Return False
            If dt.Rows(0).Item("c1") = MD5(FechaInicio) AndAlso dt.Rows(0).Item("c2") = MD5(FechaFinal) AndAlso Not (dt.Rows(0).Item("c3") <> MD5("S") And dt.Rows(0).Item("c3") <> MD5("N")) AndAlso dt.Rows(0).Item("C3") = MD5("N") Then
                If Now < CDate(FechaInicio) Or Now > CDate(FechaFinal) Then
                    f_intSQL("UPDATE " & Tabla & " SET C3 ='" & MD5("S") & "'", cn, Nothing)
                Else
                    Return False
                End If
            End If
            Return blnExpirado
        End Function
    End Class
    ''' <summary>
    ''' Display name for the server type in g_strTipoServidor, compared in upper case; unknown types
    ''' give an empty string.
    ''' </summary>
    Friend Function TipoAdministradorBaseDatos() As String
        Dim strResultado As String = ""
        Select Case g_strTipoServidor.ToUpper
            Case "SQL SERVER"
                strResultado = "SQL SERVER"
            Case "POSTGRESQL"
                strResultado = "POSTGRES SQL"
            Case "FIREBIRDSQL"
                strResultado = "FIREBIRD SQL"
        End Select
        Return strResultado
    End Function

    ''' <summary>
    ''' Builds a window region from the pixels of a bitmap that differ from ColorTransparente, for
    ''' shaping a form or control. Each row is scanned for runs of such pixels, and each run is
    ''' added as a rectangle one pixel high. GetPixel is read per pixel, so cost grows with width
    ''' times height.
    ''' </summary>
    Friend Function ObtenerRegionDelBitmap(ByVal MiImagen As Bitmap, ByVal ColorTransparente As Color) As Region

        Dim colorT As Color
        Dim MiRegion As Region = Nothing

        Dim X As Integer
        Dim Y As Integer
        Dim xIni As Integer
        Dim xFin As Integer

        ' Si no hay Bitmap asignado
        If MiImagen Is Nothing Then Return MiRegion

        ' Definimos el color con el que haremos la transparencia 
        colorT = ColorTransparente
        ' AltoBitmap is the last row index, while AnchoBitmap is the width itself, one past the
        ' last column.
        Dim AltoBitmap As Integer = MiImagen.Height - 1
        Dim AnchoBitmap As Integer = MiImagen.Width

        ' Iniciamos la PseudoRegion con valores que no se van a usar
        ' habitualmente para poder distinguir los diferentes casos
        xIni = -1
        xFin = -1

        Try
            ' Creamos la región para la imagen
            MiRegion = New Region(New Rectangle(0, 0, 0, 0))

            ' Recorremos cada pixel de la imagen, buscando los segmentos de cada fila que forman parte
            ' de la región y añadiéndolos a ésta
            For Y = 0 To AltoBitmap
                xIni = -1 : xFin = -1

                ' X runs one past the last pixel, so a run that reaches the right edge is closed
                ' at X = Width. In a five-pixel row T x x T x (T transparent) this gives a run
                ' from 1 of width 2 and one from 4 of width 1.
                For X = 0 To AnchoBitmap
                    If X = AnchoBitmap Then
                        ' caso del final de fila 
                        If xIni <> -1 Then
                            ' Obtenemos el final del segmento de la fila de la PseudoRegion
                            xFin = X

                            ' Creamos una nueva PseudoRegion con sólo una fila de alto ( la actual )
                            Dim RegionTemp = New Region(New Rectangle(xIni, Y, xFin - xIni, 1))

                            ' Hacemos la Unión de la región de la PseudoRegion y la nueva PseudoRegion
                            MiRegion.Union(RegionTemp)
                            RegionTemp = Nothing
                        End If

                    Else
                        ' Caso general 
                        ' Si es la primera vez que pasamos por una fila de la región actual, obtenemos
                        ' el principio
                        ' Si el pixel NO ES del color transparente y es el principio de una sección de la región
                        If Not MiImagen.GetPixel(X, Y).Equals(colorT) Then
                            ' A visible pixel opens a run only when none is open, keeping the
                            ' first column of the run.
                            If xIni = -1 Then
                                ' Obtenemos el nuevo Inicio de fila de la sección de la PseudoRegion
                                xIni = X
                            End If

                            ' Si es el final de una sección de la PseudoRegion
                        Else
                            If MiImagen.GetPixel(X, Y).Equals(colorT) Then
                                ' Si es el final de una sección de la PseudoRegion y hay algún Inicio ( hay una sección abierta )
                                If xIni <> -1 Then
                                    ' Obtenemos el final del segmento de la fila de la PseudoRegion
                                    xFin = X

                                    ' Creamos una nueva PseudoRegion con sólo una fila de alto ( la actual )
                                    Dim RegionTemp As Region = New Region(New Rectangle(xIni, Y, xFin - xIni, 1))

                                    ' Hacemos la Unión de la regíón de la PseudoRegion y la nueva PseudoRegion
                                    MiRegion.Union(RegionTemp)
                                    RegionTemp = Nothing

                                    ' Reseteamos el principio del segmento de la PseudoRegion
                                    xIni = -1
                                    xFin = -1
                                End If
                            End If
                        End If
                    End If
                Next

            Next

            Return MiRegion

        Catch ex As Exception
            ' On any error a message is shown and the function ends without a return value, so the
            ' caller gets Nothing.
            MessageBox.Show("Se ha encontrado una excepción que ha interrumpido el proceso actual " & vbCrLf & _
                            "Origen: " & ex.Source & " " & vbCrLf & _
                            "Descripción: " & vbCrLf & _
                            ex.Message, g_strApp, MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try
    End Function
    ''' <summary>
    ''' Turns off column generation and hides the given columns, unless the program was started with
    ''' depurando as its first command-line argument, which keeps them visible.
    ''' </summary>
    Friend Sub ColumnasInvisibles(ByVal dgv As DataGridView, ByVal ParamArray Columnas() As DataGridViewColumn)
        Dim i As Integer
        Dim strModo As String = ""

        dgv.AutoGenerateColumns = False
        If My.Application.CommandLineArgs.Count <> 0 Then
            strModo = My.Application.CommandLineArgs(0)
        End If

        ' Se ponen las columnas del argumento invisibles.
        If strModo <> "depurando" Then
            For i = 0 To Columnas.GetUpperBound(0)
                Columnas(i).Visible = False
            Next
        End If
    End Sub
    ''' <summary>
    ''' True when NombreUsuario has adm_usuario S in seg_usuario; otherwise it optionally warns and
    ''' returns the default False. Quotes in the name are doubled before the query.
    ''' </summary>
    Friend Function f_blnAdministrador(ByVal NombreUsuario As String, ByVal Conexion As String, ByVal blnMostrarMensaje As Boolean) As Boolean
        Dim dtt As DataTable = f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario = '" & Replace(NombreUsuario, "'", "''") & "' AND adm_usuario = 'S'", Conexion)
        If dtt.Rows.Count = 0 Then
            If blnMostrarMensaje Then MsgBox("El usuario no es un administrador, por tanto, no puede realizar ninguna tarea en esta opción", vbInformation, g_strApp)
            dtt.Dispose()
        Else
            dtt.Dispose()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Same check on usuario_activo, used to refuse entry to inactive users.
    ''' </summary>
    Friend Function f_blnUsuarioActivo(ByVal NombreUsuario As String, ByVal Conexion As String, ByVal blnMostrarMensaje As Boolean) As Boolean
        Dim dtt As DataTable = _
            f_dtDataTable("SELECT * FROM seg_usuario WHERE nom_usuario = '" & Replace(NombreUsuario, "'", "''") & "' AND usuario_activo = 'S'", Conexion)
        If dtt.Rows.Count = 0 Then
            If blnMostrarMensaje Then MsgBox("El usuario no se encuentra activo, por tanto, no puede ingresar a ningún módulo", vbInformation, g_strApp)
            dtt.Dispose()
        Else
            dtt.Dispose()
            Return True
        End If
    End Function
    ''' <summary>
    ''' The type is chosen by TypeName, so only SySComboBox, SySListBox and SySCheckedListBox are
    ''' searched, by ItemData (0) or ItemData1 (1). For any other object no branch runs, the
    ''' selection is left alone and the function returns 0, not -1.
    ''' </summary>
    Friend Function f_intEncontrarObjetoLista(ByVal Objeto As Object, ByVal CadenaBuscar As String, ByVal NumeroItemData As Integer) As Integer
        Dim blnEncontrado As Boolean = False
        Dim C As Integer

        If TypeName(Objeto) = "SySComboBox" Then
            With CType(Objeto, SySObjects.SySComboBox)
                For C = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(CType(Objeto, SySObjects.SySComboBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(CType(Objeto, SySObjects.SySComboBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With
        ElseIf TypeName(Objeto) = "SySListBox" Then
            With CType(Objeto, SySObjects.SySListBox)
                For C = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(CType(Objeto, SySObjects.SySListBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(CType(Objeto, SySObjects.SySListBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With
        ElseIf TypeName(Objeto) = "SySCheckedListBox" Then
            With CType(Objeto, SySObjects.SySCheckedListBox)
                For C = 0 To .Items.Count - 1
                    If NumeroItemData = 0 Then
                        If ItemData(CType(Objeto, SySObjects.SySCheckedListBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    ElseIf NumeroItemData = 1 Then
                        If ItemData1(CType(Objeto, SySObjects.SySCheckedListBox), C).ToUpper = CadenaBuscar.ToUpper Then
                            .SelectedIndex = C
                            blnEncontrado = True
                            Exit For
                        End If
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With
        End If
    End Function
    ''' <summary>
    ''' Same as f_strFormatoFecha with a slash-separated default style.
    ''' </summary>
    Friend Function f_strFormatoFecha2(ByRef Fecha As Object, Optional ByVal Style As String = "yyyy/MM/dd") As String
        Dim strResultado As String = ""
        If Not IsDBNull(Fecha) Then
            If TypeName(Fecha) = "Date" Then
                strResultado = Format(CDate(Fecha), Style)
            ElseIf TypeName(Fecha) = "String" AndAlso Fecha <> "" AndAlso IsDate(Fecha) Then
                strResultado = Format(CDate(Fecha), Style)
            End If
        End If
        Return strResultado
    End Function
    ''' <summary>
    ''' Display-text search over the same three list types, ignoring case; other types again return
    ''' 0 without touching the selection.
    ''' </summary>
    Friend Function f_intEncontrarObjetoLista(ByVal Objeto As Object, ByVal CadenaBuscar As String) As Integer
        Dim blnEncontrado As Boolean = False
        Dim C As Integer
        If TypeName(Objeto) = "SySComboBox" Then
            With CType(Objeto, SySObjects.SySComboBox)
                For C = 0 To .Items.Count - 1
                    If .Items.Item(C).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = C
                        blnEncontrado = True
                        Exit For
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With
        ElseIf TypeName(Objeto) = "SySListBox" Then
            With CType(Objeto, SySObjects.SySListBox)
                For C = 0 To .Items.Count - 1
                    If .Items.Item(C).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = C
                        blnEncontrado = True
                        Exit For
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With
        ElseIf TypeName(Objeto) = "SySCheckedListBox" Then
            With CType(Objeto, SySObjects.SySCheckedListBox)
                For C = 0 To .Items.Count - 1
                    If .Items.Item(C).ToString.ToUpper = CadenaBuscar.ToUpper Then
                        .SelectedIndex = C
                        blnEncontrado = True
                        Exit For
                    End If
                Next
                If blnEncontrado Then
                    f_intEncontrarObjetoLista = .SelectedIndex
                Else
                    .SelectedIndex = -1
                    f_intEncontrarObjetoLista = -1
                End If
            End With

        End If
    End Function
    ''' <summary>
    ''' Replaces the culture of the current thread only; other threads keep their own. IsDate, CDbl,
    ''' IsNumeric and Format throughout this module read it.
    ''' </summary>
    Friend Sub EstablecerCulturaRegionalColombia()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-CO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        ' Comma decimals with dot grouping make PF and PFGrid choose the comma and make CDbl read
        ' 1.1 as 11.
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
        ' Twelve-hour short time with AM and PM as designators.
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortTimePattern = "hh:mm tt"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.TimeSeparator = ":"
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.AMDesignator = "AM" 'para establecer la cadena de caracteres del designador de hora AM
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.PMDesignator = "PM" 'para establecer la cadena de caracteres del designador de hora PM
    End Sub
    ''' <summary>
    ''' Collects field/value pairs and writes one INSERT or UPDATE. Example: Tabla t, Add cod 7
    ''' unquoted and Add nom a'b gives INSERT INTO t (cod, nom) VALUES(7,'a''b'). As an UPDATE it
    ''' gives UPDATE t SET cod =7, nom ='a''b' WHERE followed by WhereUpdate.
    ''' </summary>
    Class SQLComando
        Enum _TipoComando
            Insert
            Update
        End Enum
        Friend Tabla As String = ""
        Friend TipoComando As _TipoComando = _TipoComando.Insert
        Friend WhereUpdate As String = ""
        Friend WhereRequerido As Boolean = True 'Para el evento update.
        Friend Datos As New SQLComandoColeccion
        Friend Function SQL() As String
            If TipoComando = _TipoComando.Insert Then
                Return f_strInsert()
            Else
                Return f_strUpdate()
            End If
        End Function
        Private Function f_strInsert() As String
            Dim i, intCampos, intValores As Integer
            Dim strSQL As String

            strSQL = "INSERT INTO " & Tabla & " ("
            intCampos = 0
            intValores = 0

            For i = 1 To Datos.Count
                strSQL = strSQL & Datos.Item(i).Campo & ", "
            Next
            ' Mid drops the comma and space after the last field name, and below the comma after
            ' the last value.
            strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & ") VALUES("
            For i = 1 To Datos.Count
                strSQL = strSQL & f_strValor(Datos.Item(i)) & ","
            Next
            strSQL = Mid(strSQL, 1, Len(strSQL) - 1) & ")"
            Return strSQL
        End Function
        Private Function f_strUpdate() As String
            Dim i As Integer
            Dim strSQL As String

            strSQL = "UPDATE " & Tabla & " SET "
            For i = 1 To Datos.Count
                strSQL = strSQL & Datos.Item(i).Campo & " =" & f_strValor(Datos.Item(i)) & ", "
            Next
            ' With WhereRequerido False no WHERE is added and the statement applies to every row;
            ' WhereUpdate holds the bare condition without the keyword.
            strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & IIf(WhereRequerido, " WHERE " & WhereUpdate, "")
            Return strSQL
        End Function
        ''' <summary>
        ''' Quoted values get single quotes doubled, with Nothing treated as empty. Unquoted values
        ''' go in verbatim, for numbers, NULL or SQL expressions such as the output of
        ''' f_strFormatoFecha.
        ''' </summary>
        Private Function f_strValor(ByVal Dato As _Dato) As String
            If Dato.Comilla Then
                Return "'" & Replace(Dato.Informacion & "", "'", "''") & "'"
            End If
            Return Dato.Informacion
        End Function
        ''' <summary>
        ''' The field name is also the collection key. Collection keys ignore case, so adding the
        ''' same field twice, in any casing, raises an error.
        ''' </summary>
        Friend Sub Add(ByVal Campo As String, ByVal Informacion As String, Optional ByVal Comilla As Boolean = True)
            Dim I As New _Dato
            I.Campo = Campo
            I.Informacion = Informacion
            I.Longitud = Len(Informacion)
            I.Comilla = Comilla
            Datos.Add(I, Campo)
        End Sub
        ''' <summary>
        ''' Resets every setting to its default so the object can start a new command.
        ''' </summary>
        Friend Sub RemoveAll()
            Me.Tabla = ""
            Me.TipoComando = _TipoComando.Insert
            Datos = Nothing
            Datos = New SQLComandoColeccion
            Me.WhereRequerido = True
            Me.WhereUpdate = ""
        End Sub

        ''' <summary>
        ''' Clears only the pairs and keeps table, type and condition, so the same command can be
        ''' refilled for another row.
        ''' </summary>
        Friend Sub Remove()
            Datos = Nothing
            Datos = New SQLComandoColeccion
        End Sub
    End Class
    ''' <summary>
    ''' One field/value pair; Longitud holds the value's length at the time it was added.
    ''' </summary>
    Class _Dato
        Friend Campo As String
        Friend Informacion As String
        Friend Longitud As Short
        Friend Comilla As Boolean
    End Class
    ''' <summary>
    ''' Keyed wrapper over a Visual Basic Collection, so positions are 1-based.
    ''' </summary>
    Class SQLComandoColeccion
        Dim mCol As New Collection
        ''' <summary>
        ''' Stores a copy, so later changes to the caller's _Dato do not alter the command; an empty
        ''' key adds the copy unkeyed.
        ''' </summary>
        Function Add(ByRef Dato As _Dato, Optional ByRef sKey As String = "") As _Dato
            Dim objNewMember As _Dato
            objNewMember = New _Dato
            With objNewMember
                .Campo = Dato.Campo
                .Comilla = Dato.Comilla
                .Informacion = Dato.Informacion
                .Longitud = Dato.Longitud
            End With

            If Len(sKey) = 0 Then
                mCol.Add(objNewMember)
            Else
                mCol.Add(objNewMember, sKey)
            End If

            Add = objNewMember
            objNewMember = Nothing
        End Function

        ''' <summary>
        ''' Accepts a 1-based position or the field name as key.
        ''' </summary>
        Default ReadOnly Property Item(ByVal vntIndexKey As Object) As _Dato
            Get
                Item = mCol(vntIndexKey)
            End Get
        End Property

        ReadOnly Property Count() As Integer
            Get
                Count = mCol.Count
            End Get
        End Property

        Sub Remove(ByRef vntIndexKey As Object)
            mCol.Remove(vntIndexKey)
        End Sub
    End Class
    ''' <summary>
    ''' Layout choice for f_strHora with a Date argument.
    ''' </summary>
    Public Enum TipoHora
        HoraAMPM = 1
        HoraSinAMPM = 2
    End Enum

    ''' <summary>
    ''' Kind of a message shown by msg: it chooses the icon.
    ''' </summary>
    Friend Enum enuMensaje
        INF = 0
        ADV = 1
        ERR = 2
    End Enum
    ''' <summary>
    ''' Shows Mensaje under the title g_strApp with an icon chosen by Tipo: Information by default,
    ''' Warning for ADV and Error for ERR. Formulario, when given, owns the box.
    ''' </summary>
    Friend Sub msg(ByVal Mensaje As String, ByVal Tipo As enuMensaje, Optional ByVal Formulario As Form = Nothing)
        Dim icono As MessageBoxIcon = MessageBoxIcon.Information
        If Tipo = enuMensaje.ADV Then icono = MessageBoxIcon.Warning
        If Tipo = enuMensaje.ERR Then icono = MessageBoxIcon.Error
        MessageBox.Show(Formulario, Mensaje, g_strApp, MessageBoxButtons.OK, icono)
    End Sub
    ''' <summary>
    ''' Holds the user on a message until it is acknowledged; an empty text shows nothing.
    ''' </summary>
    Friend Sub f_Pausar(ByVal Mensaje As String)
        If Not String.IsNullOrEmpty(Mensaje) Then MsgBox(Mensaje, vbExclamation, g_strApp)
    End Sub

End Module
