''' <summary>
''' Checks of text against regular expressions that the CV uses; EsIp comes with 007_nomina's part of this module.
''' </summary>
Partial Friend Module Expresion_Regular
    ''' <summary>
    ''' True when the text is a month and year as the masks write it: MM/yyyy, month 01 to 12.
    ''' </summary>
    Friend Function MesesAños(ByVal Texto As String) As Boolean
        If Texto Is Nothing Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(Texto.Trim, "^(0[1-9]|1[0-2])/\d{4}$")
    End Function
    ''' <summary>
    ''' True when the text is an e-mail address: name@domain.tld without spaces.
    ''' </summary>
    Friend Function EsCorreoElectronico(ByVal Texto As String) As Boolean
        If Texto Is Nothing Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(Texto.Trim, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function
End Module
