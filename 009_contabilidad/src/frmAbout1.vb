''' <summary>
''' An about dialog whose only working action is closing itself from the accept button; its registry
''' constants and ANSI advapi32 declarations are not called by any of its handlers.
''' </summary>
Friend Class frmAbout1
#Region "Windows API"
    Private Const READ_CONTROL As Integer = &H20000
    Private Const KEY_QUERY_VALUE As Integer = &H1
    Private Const KEY_SET_VALUE As Integer = &H2
    Private Const KEY_CREATE_SUB_KEY As Integer = &H4
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Private Const KEY_NOTIFY As Integer = &H10
    Private Const KEY_CREATE_LINK As Integer = &H20
    ''' <summary>
    ''' The flags add up to &amp;H2003F (1+2+4+8+&amp;H10+&amp;H20 for the key rights plus
    ''' &amp;H20000 for READ_CONTROL), held in a Double.
    ''' </summary>
    Private Const KEY_ALL_ACCESS As Double = KEY_QUERY_VALUE + KEY_SET_VALUE + KEY_CREATE_SUB_KEY + KEY_ENUMERATE_SUB_KEYS + KEY_NOTIFY + KEY_CREATE_LINK + READ_CONTROL
    ''' <summary>
    ''' &amp;H80000002 is past the positive Integer range, so the Integer holds -2147483646, which
    ''' has the same 32-bit pattern.
    ''' </summary>
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const ERROR_SUCCESS As Short = 0
    Private Const REG_SZ As Short = 1 'Unicode nul terminated string
    Private Const REG_DWORD As Short = 4 'Double word number

    Private Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
    Private Const gREGVALSYSINFOLOC As String = "MSINFO"
    Private Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
    Private Const gREGVALSYSINFO As String = "PATH"

    Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    ''' <summary>
    ''' lpData is filled in place, and lpcbData goes both ways: the caller passes the buffer size
    ''' and gets back the byte count written.
    ''' </summary>
    Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer
#End Region

    Private Sub btnInformacion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInformacion.Click
    End Sub

    Private Sub btnAceptar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub frmAbout1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Errors raised while loading are ignored, and with no statements after this line, loading
        ' does nothing else.
        On Error Resume Next


    End Sub
End Class
