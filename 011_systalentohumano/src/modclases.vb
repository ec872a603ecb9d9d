''' <summary>
''' Computes the span between two dates as whole years, leftover months and leftover days, plus
''' total months and total days, and holds two small data classes. DiferenciaFecha converts both
''' arguments to Date and runs DeterminarIntervalo, which writes the results into the mvar fields
''' that the numeric and label properties read back. ItemData pairs a display name with one or two
''' id strings and shows the name through ToString. clsPermiso only bundles four permission flags
''' with an action string.
''' </summary>
Friend Class clsFecha
    Dim g_dtmFecha1 As Date
    Dim g_dtmFecha2 As Date

    'Variables para almacenar los resultados
    Dim mvarAños As Integer
    Dim mvarTotalMeses As Integer
    Dim mvarMeses As Integer
    Dim mvarTotalDias As Integer
    Dim mvarDias As Integer

    'Etiquetas
    Dim mvarDiasEtiqueta As String
    Dim mvarAñosEtiqueta As String
    Dim mvarMesesEtiqueta As String
    Dim mvarTotalDiasEtiqueta As String
    Dim mvarTotalMesesEtiqueta As String
    '------------------------------------------------------------------
    'Dias
    Public Property DiasEtiqueta() As String
        Get
            ' The label is rebuilt from the number on each read, and only exactly 1 takes the
            ' singular, so 0 reads "0 Días". The other label properties follow the same rule.
            If mvarDias = 1 Then
                DiasEtiqueta = mvarDias & " Día"
            Else
                DiasEtiqueta = mvarDias & " Días"
            End If
        End Get
        Set(ByVal vdata As String)
            mvarDiasEtiqueta = vdata
        End Set
    End Property

    Public Property Dias() As Integer
        Get
            Dias = mvarDias
        End Get
        Set(ByVal vdata As Integer)
            mvarDias = vdata
        End Set
    End Property

    '------------------------------------------------------------------
    'Total de Dias
    Public Property TotalDiasEtiqueta() As String
        Get
            If mvarTotalDias = 1 Then
                TotalDiasEtiqueta = mvarTotalDias & " Día"
            Else
                TotalDiasEtiqueta = mvarTotalDias & " Días"
            End If
        End Get
        Set(ByVal vdata As String)
            mvarTotalDiasEtiqueta = vdata
        End Set
    End Property

    Public Property TotalDias() As Integer
        Get
            TotalDias = mvarTotalDias
        End Get
        Set(ByVal vdata As Integer)
            mvarTotalDias = vdata
        End Set
    End Property

    '------------------------------------------------------------------

    'Meses
    Public Property MesesEtiqueta() As String
        Get
            If mvarMeses = 1 Then
                MesesEtiqueta = mvarMeses & " Mes"
            Else
                MesesEtiqueta = mvarMeses & " Meses"
            End If
        End Get
        Set(ByVal vdata As String)
            mvarMesesEtiqueta = vdata
        End Set
    End Property

    Public Property Meses() As Integer
        Get
            Meses = mvarMeses
        End Get
        Set(ByVal vdata As Integer)
            mvarMeses = vdata
        End Set
    End Property

    '------------------------------------------------------------------
    'Total de Meses

    Public Property TotalMesesEtiqueta() As String
        Get
            If mvarTotalMeses = 1 Then
                TotalMesesEtiqueta = mvarTotalMeses & " Mes"
            Else
                TotalMesesEtiqueta = mvarTotalMeses & " Meses"
            End If
        End Get
        Set(ByVal vdata As String)
            mvarTotalMesesEtiqueta = vdata
        End Set
    End Property

    Public Property TotalMeses() As Integer
        Get
            TotalMeses = mvarTotalMeses
        End Get
        Set(ByVal vdata As Integer)
            mvarTotalMeses = vdata
        End Set
    End Property

    '------------------------------------------------------------------
    'Años
    Public Property AñosEtiqueta() As String
        Get
            If mvarAños = 1 Then
                AñosEtiqueta = mvarAños & " Año"
            Else
                AñosEtiqueta = mvarAños & " Años"
            End If
        End Get
        Set(ByVal vdata As String)
            mvarAñosEtiqueta = vdata
        End Set
    End Property

    Public Property Años() As Integer
        Get
            Años = mvarAños
        End Get
        Set(ByVal vdata As Integer)
            mvarAños = vdata
        End Set
    End Property

    '------------------------------------------------------------------

    'Método que obtiene el intervalo entre las fechas
    Private Sub DeterminarIntervalo()
        ' Ends as the last monthly step on or before the end date, which is the anchor for
        ' counting leftover days.
        Dim dtmFecha As Date
        Dim bolDiasBisiestos As Boolean
        Dim dtmTmp As Date = g_dtmFecha1

        ' True when the start is the last day of its month, because day+1 is then not a valid
        ' date. The text is built as day/month/year, so the result depends on the current culture
        ' reading that order.
        bolDiasBisiestos = Not IsDate((g_dtmFecha1.Day + 1) & _
                        "/" & Month(g_dtmFecha1) & "/" & Year(g_dtmFecha1))

        TotalMeses = 0
        Dias = 0

        ' Each pass steps one month, and the start itself counts as a pass, hence the later minus
        ' one. From 15 Jan 2020 to 20 Mar 2021 the passes reach 15 Mar 2021, giving 15 and then 14
        ' months.
        Do While dtmTmp <= g_dtmFecha2
            dtmFecha = dtmTmp
            dtmTmp = DateAdd(DateInterval.Month, 1, dtmTmp)
            TotalMeses = TotalMeses + 1

            If bolDiasBisiestos Then
                ' For a month-end start, each step is pushed to its month's last day, so a 28 Feb
                ' start steps to 31 Mar rather than 28 Mar.
                Do While IsDate((DateAndTime.Day(dtmTmp) + 1) & _
                        "/" & Month(dtmTmp) & "/" & Year(dtmTmp))
                    dtmTmp = DateAdd(DateInterval.Day, 1, dtmTmp)
                Loop
            End If
        Loop

        If TotalMeses > 0 Then
            ' A start later than the end never enters the loop and keeps the count at zero.
            TotalMeses = TotalMeses - 1
        Else
            TotalMeses = 0
        End If

        ' 14 months splits into 1 year and 2 months.
        Años = TotalMeses \ 12
        Meses = TotalMeses - (Años * 12)

        ' Counts calendar days directly, apart from the month stepping. 15 Jan 2020 to 20 Mar 2021
        ' gives 430, and a reversed range is clamped to 0.
        TotalDias = CInt(DateDiff(DateInterval.Day, g_dtmFecha1, g_dtmFecha2))
        If TotalDias < 0 Then TotalDias = 0

        ' The unassigned Date converts to zero here, so leftover days are not counted when the
        ' month loop never ran.
        If CLng(dtmFecha.ToOADate) Then
            ' Counts from the anchor through the end date inclusive, and the minus one below turns
            ' that into days elapsed. For example, 15 to 20 Mar counts 6, which becomes 5.
            Do While dtmFecha <= g_dtmFecha2
                Dias = Dias + 1
                dtmFecha = DateAdd(DateInterval.Day, 1, dtmFecha)
            Loop
        End If

        If Dias > 0 Then
            Dias = Dias - 1
        Else
            Dias = 0
        End If
    End Sub

    ''' <summary>
    ''' Call this before reading any result, because until then every value is zero. CDate throws
    ''' when an argument can't be read as a date.
    ''' </summary>
    Public Sub DiferenciaFecha(ByRef Fecha1 As Object, ByRef Fecha2 As Object)
        g_dtmFecha1 = CDate(Fecha1)
        g_dtmFecha2 = CDate(Fecha2)
        DeterminarIntervalo()
    End Sub
End Class

''' <summary>
''' ToString returns the name, so a list control displays it while the ids travel with the item.
''' </summary>
Public Class ItemData
    Private strName As String
    Private strID As String
    Private strID1 As String
    ''' <summary>
    ''' The default id is the text "0", and the second id stays Nothing unless the three-argument
    ''' constructor sets it.
    ''' </summary>
    Sub New()
        strName = ""
        strID = "0"
    End Sub
    Sub New(ByVal Name As String, ByVal ID As String)
        strName = Name
        strID = ID
    End Sub
    Sub New(ByVal Name As String, ByVal ID As String, ByVal ID1 As String)
        strName = Name
        strID = ID
        strID1 = ID1
    End Sub
    Public Property ItemData() As String
        Get
            ItemData = strID
        End Get
        Set(ByVal Value As String)
            strID = Value
        End Set
    End Property
    Public Property ItemData1() As String
        Get
            ItemData1 = strID1
        End Get
        Set(ByVal Value1 As String)
            strID1 = Value1
        End Set
    End Property
    Public Property Name() As String
        Get
            Name = strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property
    Public Overloads Overrides Function ToString() As String
        Return strName
    End Function
End Class

''' <summary>
''' Holds select, insert, update and delete flags and an action string, and has no logic of its own.
''' </summary>
Public Class clsPermiso
    Public PermisoSelect As Boolean
    Public PermisoInsert As Boolean
    Public PermisoUpdate As Boolean
    Public PermisoDelete As Boolean

    Public Accion As String
End Class
