' Stand-in for Crystal Reports' CrystalDecisions.Shared enums (the real run time is not available here).
Namespace CrystalDecisions.[Shared]

    Public Enum OpenReportMethod
        OpenReportByDefault = 0
        OpenReportByTempCopy = 1
    End Enum

    Public Enum SortDirection
        DescendingOrder = 0
        AscendingOrder = 1
        NoSortOrder = 2
        BottomNOrder = 3
        TopNOrder = 4
        OriginalOrder = 5
    End Enum

    ''' <summary>Formats ExportToDisk accepts; the stand-in writes CSV for CharacterSeparatedValues, plain text otherwise.</summary>
    Public Enum ExportFormatType
        Text = 8
        CharacterSeparatedValues = 5
    End Enum

End Namespace
