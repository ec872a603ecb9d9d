' A TextBox subclass plus shared helpers that the other SyS controls call. Entrar sets the focus
' colour and optionally selects all, and AutoTabular makes Enter move to the next control.
' ValorAlSalir computes the text a box keeps when focus leaves it. SySTextBox calls them in order:
' Entrar on OnEnter, AutoTabular after the base OnKeyPress, and ValorAlSalir on OnLeave, after
' which the lost-focus colour is applied. The settings come from a single Propiedades instance per
' box. Of those settings, the code here reads only the colours, AutoTab, AutoSelect, NullValue,
' FormatText and the padding ones.
Namespace SySObjects

    ''' <summary>
    ''' Text box with the suite's entry settings (SyS): focus colours, Enter as Tab, select on focus, the text put
    ''' back when the box is left empty, and padding/formatting on leave.
    ''' </summary>
    Public Class SySTextBox
        Inherits TextBox

        ''' <summary>
        ''' Values follow declaration order from 0, so _Normal is the default of Propiedades.Trim.
        ''' Inserting a member renumbers those after it.
        ''' </summary>
        Public Enum TrimChars
            _Normal
            All
            Ambos
            BeginAndEnd
            Both
            BothSides
            BothTrim
            BothtTrim
            cLado
            Full
            Habilitado
            Inicial
            Inicio
            Izquiera
            Izquierda
            Left
            Left_Right
            LeftAndRightTrim
            LeftRight
            LeftRigth
            LeftSpace
            LTrim
            Nada
            No
            None
            [Nothing]
            NoTrim
            Punto
            Space
            SpacesBoth
            Start
            Start_End
            sTrim
            SySKernel_Trim
            SySNoBlanks
            Trim
            TrimStartEnd
            TrimText
            [True]
            TTNone
            Vacios
            vbTrimBoth
            Whitespace
            Yes
        End Enum
        ''' <summary>
        ''' Numbered from 0 in declaration order, so the default DataType is _Decimal.
        ''' </summary>
        Public Enum TextBoxDataType
            _Decimal
            _Double_
            _integer
            _Long_
            _Texto
            AcceptNumberAndchar
            AdditionalChar
            Al_NumericoFloat
            ALF
            Alfa
            Alfanumerico
            AlfaNumericoConvertToMayusc
            Alfanumericos
            AllCharacters
            AlphaNumeric
            AmountTextBox
            Any
            Autonumerico
            Cadena
            Caracteres
            Character
            CharacterType
            CLong
            CNumber
            Cod
            Codigo
            Currency
            CurrencyInt
            Customized
            dbTypeNumber
            [Decimal]
            Decimal1
            Decimal_
            Decimales
            Decimals
            DecimalType
            Dinero
            [Double]
            dtCADENA
            dtmEntero
            eInteger
            eIntegerPositive
            Entero
            Entero_grande
            Enteros
            eString
            F
            gInteger
            I
            ImporteEntero
            Int
            Int64
            Int_
            [Integer]
            INTEGER_OR_DECIMAL
            IntegerCol
            IntegerData
            INTEGERNUMBER
            Integers
            IntegerText
            IntegerV
            IP
            IsDouble
            IsInteger
            IsNumeric
            LetrasNumeros
            LetrasSoloNumeros
            Letter
            Lng
            LngNumber
            [Long]
            LongInteger
            LongType
            Moneda
            MyLetterNumeric
            N
            Namber
            nInteger
            NoAlfa
            None
            NoNegativos
            Num
            Number
            Number_Integer
            NumberInteger
            NumberType
            Numeric
            Numeric_Enteros_Positivo
            Numeric_Positive
            NumericEntero
            NumericInteger
            Numerico
            Numerico_Positivo
            NumericText
            Numero
            Numeros
            OnlyAlphanumeric
            OnlyEntireNumber
            OnlyNumber
            OnlyNumeric
            Referencia
            sCaracter
            ShortType
            SLSTR
            sNumeric
            STR
            [String]
            Strings
            StringType
            StringValue
            sWindowsTextBox
            SyS_FLOAT
            SySAlpha
            SySFloat
            SySInteger
            SySString
            System_Decimal
            SySValString
            tdEntero
            tdtDecimal
            tdtInteger
            TDTNumber
            Telefono
            Text
            Text_Numerico
            TextBox
            Texto
            TextString
            TiNumeroEntero64
            TypeChar
            TypeDouble
            TypeInteger
            TypeNumber
            TypeString
            Vacio
            WholeNumber
        End Enum
        ''' <summary>
        ''' Numbered from 0, so the default FormatType is _Ninguno.
        ''' </summary>
        Public Enum FormatTypes
            _Ninguno
            Cadena_de_caracteres
            Comun
            Correo
            Currency
            Descripcion
            eCurrency
            Entero
            ftLongDecimals
            General
            Ninguno
            NoFormat
            None
            NoneType
            Normal
            NROBasic
            SySNone
            UsarAdicionalChar
            UserDefined
        End Enum
        ''' <summary>
        ''' Color.Empty means the colour is not changed, and a width of 0 or an empty pad text turns
        ''' off that side's padding.
        ''' </summary>
        Public Class Propiedades
            Public Property BackColorGotFocus As Color = Color.Empty
            Public Property BackColorLostFocus As Color = Color.Empty
            Public Property FormatText As String
            Public Property MinValue As Double
            Public Property MaxValue As Double
            Public Property Trim As TrimChars
            Public Property DataType As TextBoxDataType
            Public Property FormatType As FormatTypes
            ''' <summary>
            ''' This defaults to True here, while the other controls' Propiedades default
            ''' AllowNullValue to False.
            ''' </summary>
            Public Property AllowNullValue As Boolean = True
            Public Property AutoTab As Boolean
            Public Property AutoSelect As Boolean
            Public Property AllowNegative As Boolean
            Public Property NullValue As String
            Public Property AdditionalChar As String
            Public Property OmitChar As String
            Public Property PadLeft As String
            Public Property PadRight As String
            Public Property TotalWidthLeft As Integer
            Public Property TotalWidthRight As Integer
        End Class

        ''' <summary>
        ''' SySTextBoxButton copies property values into this same instance instead of replacing it.
        ''' </summary>
        Private ReadOnly m_SyS As New Propiedades

        Public ReadOnly Property SyS As Propiedades
            Get
                Return m_SyS
            End Get
        End Property

        Protected Overrides Sub OnEnter(e As EventArgs)
            ' Runs before the base OnEnter, so Enter handlers see the colour and the selection
            ' already applied.
            Entrar(Me, m_SyS.BackColorGotFocus, m_SyS.AutoSelect)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            Dim Valor = ValorAlSalir(Text, m_SyS)
            ' Text is assigned only when the leave value differs, so a box whose text needs no
            ' change is not rewritten.
            If Valor <> Text Then Text = Valor
            ' Applied after the text is fixed, so colour and text change within one Leave.
            If Not m_SyS.BackColorLostFocus.IsEmpty Then BackColor = m_SyS.BackColorLostFocus
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            AutoTabular(Me, e, m_SyS.AutoTab)
        End Sub

        ''' <summary>
        ''' The text a box keeps when focus leaves it: NullValue when left blank, otherwise padded to
        ''' TotalWidthLeft/Right, and a number formatted with FormatText when one is given.
        ''' </summary>
        Friend Shared Function ValorAlSalir(Texto As String, p As Propiedades) As String
            ' Whitespace-only text counts as blank. It becomes NullValue when one is set,
            ' otherwise it is returned unchanged, with no formatting or padding; for example, "  "
            ' with NullValue "0" gives "0".
            If Texto Is Nothing OrElse Texto.Trim() = "" Then
                Return If(String.IsNullOrEmpty(p.NullValue), Texto, p.NullValue)
            End If
            Dim v As Double
            ' The format applies only when the text parses as a Double in the current culture, and
            ' NumberStyles.Any also accepts currency symbols and group separators. For example,
            ' "5" with FormatText "0.00" gives "5.00" where the decimal separator is a dot; text
            ' that does not parse is kept as typed.
            If Not String.IsNullOrEmpty(p.FormatText) AndAlso
                Double.TryParse(Texto, NumberStyles.Any, CultureInfo.CurrentCulture, v) Then Texto = v.ToString(p.FormatText)
            ' Only the first character of PadLeft/PadRight is used, and a width no longer than the
            ' text changes nothing. Left padding runs before right padding: "42" with left 5 '0'
            ' and right 7 '*' gives "00042**".
            If p.TotalWidthLeft > 0 AndAlso Not String.IsNullOrEmpty(p.PadLeft) Then Texto = Texto.PadLeft(p.TotalWidthLeft, p.PadLeft(0))
            If p.TotalWidthRight > 0 AndAlso Not String.IsNullOrEmpty(p.PadRight) Then Texto = Texto.PadRight(p.TotalWidthRight, p.PadRight(0))
            Return Texto
        End Function

        ''' <summary>
        ''' Shared by all SyS controls. Selection applies only to text boxes (including masked ones)
        ''' and combo boxes, so other controls only get the colour.
        ''' </summary>
        Friend Shared Sub Entrar(c As Control, Color As Color, Seleccionar As Boolean)
            If Not Color.IsEmpty Then c.BackColor = Color
            If Seleccionar Then
                If TypeOf c Is TextBoxBase Then DirectCast(c, TextBoxBase).SelectAll()
                If TypeOf c Is ComboBox Then DirectCast(c, ComboBox).SelectAll()
            End If
        End Sub

        ''' <summary>Enter moves to the next control in tab order when AutoTab is on.</summary>
        Friend Shared Sub AutoTabular(c As Control, e As KeyPressEventArgs, AutoTab As Boolean)
            ' Only a carriage return that no earlier handler has handled is taken. Marking it
            ' handled keeps the box from taking the Enter as typed input.
            If AutoTab AndAlso Not e.Handled AndAlso e.KeyChar = ChrW(13) Then
                e.Handled = True
                ' Moves forward through tab stops, into nested containers, and wraps from the last
                ' control to the first. A control not on a form moves nowhere, but its Enter is
                ' still swallowed.
                c.FindForm()?.SelectNextControl(c, True, True, True, True)
            End If
        End Sub

    End Class

End Namespace
