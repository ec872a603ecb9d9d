''' <summary>
''' Checks of text against regular expressions.
''' </summary>
Friend Module Expresion_Regular
    ''' <summary>
    ''' True when the text is an IPv4 address: four dot-separated numbers from 0 to 255.
    ''' </summary>
    Friend Function EsIp(ByVal Texto As String) As Boolean
        If Texto Is Nothing Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(Texto.Trim, "^((25[0-5]|2[0-4]\d|1\d\d|[1-9]?\d)\.){3}(25[0-5]|2[0-4]\d|1\d\d|[1-9]?\d)$")
    End Function
End Module
