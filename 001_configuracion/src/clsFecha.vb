''' <summary>
''' Computes the gap between two dates as whole years, leftover months and leftover days, plus total
''' months and total days. A caller passes both dates to DiferenciaFecha, which stores them in the
''' shared fields and runs DeterminarIntervalo to fill the count properties. The Etiqueta getters
''' then render those counts as Spanish text.
''' </summary>
Class clsFecha
    Dim g_dtmFecha1 As Date
    Dim g_dtmFecha2 As Date
    Dim mvarAños As Integer
    Dim mvarTotalMeses As Integer
    Dim mvarMeses As Integer
    Dim mvarTotalDias As Integer
    Dim mvarDias As Integer
    Dim mvarDiasEtiqueta As String
    Dim mvarAñosEtiqueta As String
    Dim mvarMesesEtiqueta As String
    Dim mvarTotalDiasEtiqueta As String
    Dim mvarTotalMesesEtiqueta As String
    Property DiasEtiqueta() As String
        Get
            ' Only a count of exactly 1 takes the singular, so 0 reads "0 Días"; the other label
            ' getters follow the same rule.
            If mvarDias = 1 Then
                DiasEtiqueta = mvarDias & " Día"
            Else
                DiasEtiqueta = mvarDias & " Días"
            End If
        End Get
        Set(ByVal Value As String)
            mvarDiasEtiqueta = Value
        End Set
    End Property

    Property Dias() As Integer
        Get
            Dias = mvarDias
        End Get
        Set(ByVal Value As Integer)
            mvarDias = Value
        End Set
    End Property

    Property TotalDiasEtiqueta() As String
        Get
            If mvarTotalDias = 1 Then
                TotalDiasEtiqueta = mvarTotalDias & " Día"
            Else
                TotalDiasEtiqueta = mvarTotalDias & " Días"
            End If
        End Get
        Set(ByVal Value As String)
            mvarTotalDiasEtiqueta = Value
        End Set
    End Property

    Property TotalDias() As Integer
        Get
            TotalDias = mvarTotalDias
        End Get
        Set(ByVal Value As Integer)
            mvarTotalDias = Value
        End Set
    End Property

    Property MesesEtiqueta() As String
        Get
            If mvarMeses = 1 Then
                MesesEtiqueta = mvarMeses & " Mes"
            Else
                MesesEtiqueta = mvarMeses & " Meses"
            End If
        End Get
        Set(ByVal Value As String)
            mvarMesesEtiqueta = Value
        End Set
    End Property

    Property Meses() As Integer
        Get
            Meses = mvarMeses
        End Get
        Set(ByVal Value As Integer)
            mvarMeses = Value
        End Set
    End Property

    Property TotalMesesEtiqueta() As String
        Get
            If mvarTotalMeses = 1 Then
                TotalMesesEtiqueta = mvarTotalMeses & " Mes"
            Else
                TotalMesesEtiqueta = mvarTotalMeses & " Meses"
            End If
        End Get
        Set(ByVal Value As String)
            mvarTotalMesesEtiqueta = Value
        End Set
    End Property

    Property TotalMeses() As Integer
        Get
            TotalMeses = mvarTotalMeses
        End Get
        Set(ByVal Value As Integer)
            mvarTotalMeses = Value
        End Set
    End Property

    Property AñosEtiqueta() As String
        Get
            If mvarAños = 1 Then
                AñosEtiqueta = mvarAños & " Año"
            Else
                AñosEtiqueta = mvarAños & " Años"
            End If
        End Get
        Set(ByVal Value As String)
            mvarAñosEtiqueta = Value
        End Set
    End Property

    Property Años() As Integer
        Get
            Años = mvarAños
        End Get
        Set(ByVal Value As Integer)
            mvarAños = Value
        End Set
    End Property


    Private Sub DeterminarIntervalo()
        Dim Fecha3 As Date, Fecha3_Anterior As Date
        Dim El_Día_Existe As Boolean

        Fecha3 = g_dtmFecha1
        ' True when the string day+1/month/year is not a date, as on a month's last day under
        ' day-first parsing; such starts are then kept on month ends.
        El_Día_Existe = Not IsDate(g_dtmFecha1.Day + 1 & "/" & Month(g_dtmFecha1) & "/" & Year(g_dtmFecha1))
        TotalMeses = 0
        Dias = 0
        ' Steps Fecha3 a month at a time from Fecha1, counting each step until it passes Fecha2,
        ' so the count ends one above the whole months.
        Do While Fecha3 <= g_dtmFecha2
            Fecha3_Anterior = Fecha3
            Fecha3 = DateAdd(DateInterval.Month, 1, Fecha3)
            TotalMeses = TotalMeses + 1

            If El_Día_Existe Then
                ' DateAdd clamps to shorter months, so 31 Jan 2020 gives 29 Feb; without snapping
                ' to the month's last day the next step would give 29 Mar, not 31 Mar.
                Do While IsDate(DateAndTime.Day(Fecha3) + 1 & "/" & Month(Fecha3) & "/" & Year(Fecha3))
                    Fecha3 = DateAdd(DateInterval.Day, 1, Fecha3)
                Loop
            End If
        Loop

        ' Drops the step that overshot Fecha2; the count is 0 only when Fecha1 is after Fecha2.
        If TotalMeses > 0 Then
            TotalMeses = TotalMeses - 1
        Else
            TotalMeses = 0
        End If
        Años = TotalMeses \ 12
        Meses = TotalMeses - (Años * 12)
        TotalDias = CInt(DateDiff(DateInterval.Day, g_dtmFecha1, g_dtmFecha2))
        If TotalDias < 0 Then TotalDias = 0
        ' If Fecha1 is after Fecha2 the month loop never runs and Fecha3_Anterior keeps its
        ' default value, whose ToOADate is 0, so day counting is skipped.
        If CLng(Fecha3_Anterior.ToOADate) <> 0 Then
            ' Counts from the last anchor through the day after Fecha2, one too many, removed
            ' below; 15 Jan to 20 Mar 2020 leaves anchor 15 Mar and 6 steps, giving 2 months 5
            ' days.
            Do While Fecha3_Anterior <= g_dtmFecha2
                Fecha3_Anterior = DateAdd(DateInterval.Day, 1, Fecha3_Anterior)
                Dias = Dias + 1
            Loop
        End If
        If Dias > 0 Then
            Dias = Dias - 1
        Else
            Dias = 0
        End If
    End Sub

    Public Sub DiferenciaFecha(ByRef Fecha1 As Object, ByRef Fecha2 As Object)
        g_dtmFecha1 = Fecha1
        g_dtmFecha2 = Fecha2
        DeterminarIntervalo()
    End Sub
End Class
