Option Strict Off
Option Explicit On
Imports System.Net.Http
Imports System.Text
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Friend Class frmresolucion
    Inherits Form

    ''' <summary>
    ''' This button's DialogResult is Cancel, so when the form is shown modally the click also
    ''' closes it once StartSysInfo returns.
    ''' </summary>
    Private Sub btnInformacion_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btnInformacion.Click

        StartSysInfo()

    End Sub

    Private Sub btnAceptar_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles btnAceptar.Click

        Me.Close()

    End Sub

    Private Sub frmresolucion_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load

        On Error Resume Next

    End Sub
    '--- CHECK THE SYSTEM INFO FILE LOCATION IN THE REGISTRY
    Private Const READ_CONTROL As Integer = &H20000
    Private Const KEY_QUERY_VALUE As Integer = &H1
    Private Const KEY_SET_VALUE As Integer = &H2
    Private Const KEY_CREATE_SUB_KEY As Integer = &H4
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = &H8
    Private Const KEY_NOTIFY As Integer = &H10
    Private Const KEY_CREATE_LINK As Integer = &H20
    ''' <summary>
    ''' The bits combine to &amp;H2003F.
    ''' </summary>
    Private Const KEY_ALL_ACCESS As Double = KEY_QUERY_VALUE Or KEY_SET_VALUE Or KEY_CREATE_SUB_KEY Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY Or KEY_CREATE_LINK Or READ_CONTROL

    ''' <summary>
    ''' As an Integer this literal is negative, which matches the signed handle value the Declare
    ''' passes.
    ''' </summary>
    Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
    Private Const ERROR_SUCCESS As Short = 0
    Private Const REG_SZ As Short = 1
    Private Const REG_DWORD As Short = 4

    Private Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
    Private Const gREGVALSYSINFOLOC As String = "MSINFO"
    Private Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
    Private Const gREGVALSYSINFO As String = "PATH"
    ''' <summary>
    ''' The A entry points marshal strings as ANSI, one byte per character.
    ''' </summary>
    Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer

    Public Sub StartSysInfo()

        ' Errors raised inside GetKeyValue, which has no handler of its own, also land at
        ' SysInfoErr.
        On Error GoTo SysInfoErr


        Dim rc As Integer
        Dim SysInfoPath As String

        'Try To Get System Info Program Path\Name From Registry...
        If GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFO, gREGVALSYSINFO, SysInfoPath) Then
            'Try To Get System Info Program Path Only From Registry...
        ElseIf GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFOLOC, gREGVALSYSINFOLOC, SysInfoPath) Then
            'Validate Existance Of Known 32 Bit File Version
            If Dir(SysInfoPath & "\MSINFO32.EXE") <> "" Then
                ' This key holds only the folder, so the program name is appended. Dir confirms
                ' the file exists before Shell gets the path.
                SysInfoPath = SysInfoPath & "\MSINFO32.EXE"

                'Error - File Can Not Be Found...
            Else
                GoTo SysInfoErr
            End If
            'Error - Registry Entry Can Not Be Found...
        Else
            GoTo SysInfoErr
        End If

        Call Shell(SysInfoPath, vbNormalFocus)

        ' This keeps the success path from falling through into the unavailable message.
        Exit Sub
SysInfoErr:
        MsgBox("System Information Is Unavailable At This Time", vbOKOnly)

    End Sub

    ''' <summary>
    ''' Returns True with KeyVal set to the string, or to hex text for a DWORD. On any failure
    ''' KeyVal is "" and the result is False. KeyRoot and KeyName select the key, and SubKeyRef
    ''' names the value inside it.
    ''' </summary>
    Public Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, ByRef SubKeyRef As String, ByRef KeyVal As String) As Boolean
        Dim i As Integer
        Dim rc As Integer
        Dim hKey As Integer
        Dim hDepth As Integer
        Dim KeyValType As Integer
        Dim tmpVal As String
        Dim KeyValSize As Integer
        '------------------------------------------------------------
        ' Open RegKey Under KeyRoot {Key_Root}...
        '------------------------------------------------------------
        rc = RegOpenKeyEx(KeyRoot, KeyName, 0, KEY_QUERY_VALUE, hKey) 'Open Registry Key...

        ' A failed open leaves hKey at 0. GetKeyError still passes it to RegCloseKey and ignores
        ' the result.
        If rc <> ERROR_SUCCESS Then GoTo GetKeyError  'Handle Error...

        ' The ANSI API counts one byte per character, so these 1024 characters are a 1024-byte
        ' buffer. A longer value returns a non-zero code and goes to GetKeyError.
        tmpVal = New String(vbNullChar, 1024)  'Allocate Variable Space...
        KeyValSize = 1024      'Mark Variable Size...

        '------------------------------------------------------------
        ' Retrieve Registry Key Value...
        '------------------------------------------------------------
        rc = RegQueryValueEx(hKey, SubKeyRef, 0, KeyValType, tmpVal, KeyValSize) 'Get/Create Key Value...

        If rc <> ERROR_SUCCESS Then GoTo GetKeyError 'Handle Errors...

        ' KeyValSize now holds the bytes actually written. When the last of them is a null
        ' terminator it is dropped: a 12-character path stored with its terminator returns 13, and
        ' 12 characters are kept. A size of zero makes Mid raise, and with no handler here the
        ' error goes to the caller's handler.
        If Asc(Mid(tmpVal, KeyValSize, 1)) = 0 Then
            'Win95 Adds Null Terminated String...
            tmpVal = Microsoft.VisualBasic.Left(tmpVal, KeyValSize - 1)
            'Null Found, Extract From String...
        Else
            'WinNT Does NOT Null Terminate String...
            tmpVal = Microsoft.VisualBasic.Left(tmpVal, KeyValSize)
            'Null Not Found, Extract String Only...
        End If
        '------------------------------------------------------------
        ' Determine Key Value Type For Conversion...
        '------------------------------------------------------------
        Select Case KeyValType
            'For Strings
            Case REG_SZ
                KeyVal = tmpVal

                'For DWORDS
            Case REG_DWORD
                ' Characters are read from last to first so the high-order byte comes first in the
                ' hex text.
                For i = Len(tmpVal) To 1 Step -1 'Convert Each Bit
                    System.Windows.Forms.Application.DoEvents()

                    KeyVal = KeyVal & Hex(Asc(Mid(tmpVal, i, 1))).PadLeft(2, "0"c)
                    'Build Value Char. By Char..

                    System.Windows.Forms.Application.DoEvents()

                Next
                KeyVal = Format("&h" & KeyVal)
        End Select

        GetKeyValue = True 'Return Success
        rc = RegCloseKey(hKey) 'Close Registry Key
        Exit Function 'Exit

GetKeyError: 'Cleanup After An Error Has Occured...
        KeyVal = ""      'Set Return Val To Empty String
        GetKeyValue = False   'Return Failure
        rc = RegCloseKey(hKey)
    End Function

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

        System.Diagnostics.Process.Start("www.vendor.example")

    End Sub

    Private Sub frmresolucion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The instance cannot be shown again after closing; a new one is needed to reopen the
        ' dialog.
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The returned task is not awaited, so the click returns at once and the message box appears
    ''' when the response arrives. Clicking again in the meantime sends a second request. The other
    ''' three buttons behave the same way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        consultarres()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Mainresdsp()
    End Sub

    Private Sub dsp_TextChanged(sender As Object, e As EventArgs) Handles dsp.TextChanged

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Mainresfa()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Mainrespos()
    End Sub

    ''' <summary>
    ''' Sends the FA tab text unchanged as the PUT body. The POS and DSP methods use the same
    ''' endpoint and headers, so only the body text tells the three requests apart.
    ''' </summary>
    Async Function Mainresfa() As Task
        ' Crea una instancia de HttpClient

        Using clientrfa As New HttpClient()

        Dim dato As String = g_strnumeracion
        Dim da As String() = dato.Split("-")

        Dim request = New HttpRequestMessage(HttpMethod.Put, g_strurlapi & "/api/ubl2.1/config/resolution")
        request.Headers.Add("accept", "application/json")
        request.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        request.Headers.Add("X-CSRF-TOKEN", " ")

        Dim frfacostring = fa.Text
        Dim frfacocontent = New StringContent(frfacostring, Encoding.UTF8, "application/json")

        ' Asigna el contenido a la solicitud
        request.Content = frfacocontent

        ' Envía la solicitud
        Dim responserfa As HttpResponseMessage = Nothing
        Try
            responserfa = Await clientrfa.SendAsync(request)
        Catch ex As Exception
            MessageBox.Show("La solicitud falló: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Using responserfa
        If responserfa.IsSuccessStatusCode Then
            MessageBox.Show("El Registro de Resolucion Facturacion fue exitosa. Código de respuesta: " & responserfa.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim mensajeError As String = Await responserfa.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & responserfa.StatusCode & vbCrLf & "Contenido del error: " & mensajeError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Only a success status gets past this line. On failure it throws after the error box has
        ' already been shown, so the lines below run only for a successful response.
        responserfa.EnsureSuccessStatusCode() ' Lanza una excepción si la respuesta no es exitosa

        ' Obtén el contenido de la respuesta
        Dim responseContentt = Await responserfa.Content.ReadAsStringAsync()

        ' Muestra el contenido de la respuesta
        Console.WriteLine(responseContentt)
        End Using
        End Using
    End Function


    Async Function Mainrespos() As Task
        ' Crea una instancia de HttpClient
        Using clientpos As New HttpClient()


        Dim dato As String = g_strnumeracion
        Dim da As String() = dato.Split("-")


        Dim requestpos = New HttpRequestMessage(HttpMethod.Put, g_strurlapi & "/api/ubl2.1/config/resolution")
        requestpos.Headers.Add("accept", "application/json")
        requestpos.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        requestpos.Headers.Add("X-CSRF-TOKEN", " ")

        Dim posstring = Me.pos.Text
        Dim poscontent = New StringContent(posstring, Encoding.UTF8, "application/json")

        ' Asigna el contenido a la solicitud
        requestpos.Content = poscontent

        Dim responserpos As HttpResponseMessage = Nothing
        Try
            responserpos = Await clientpos.SendAsync(requestpos)
        Catch ex As Exception
            MessageBox.Show("La solicitud falló: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Using responserpos
        If responserpos.IsSuccessStatusCode Then
            MessageBox.Show("El Registro de Resolucion POS fue exitosa. Código de respuesta: " & responserpos.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim mensajeError As String = Await responserpos.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & responserpos.StatusCode & vbCrLf & "Contenido del error: " & mensajeError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        responserpos.EnsureSuccessStatusCode() ' Lanza una excepción si la respuesta no es exitosa

        ' Obtén el contenido de la respuesta
        Dim responseContent = Await responserpos.Content.ReadAsStringAsync()

        ' Muestra el contenido de la respuesta
        Console.WriteLine(responseContent)
        End Using
        End Using
    End Function

    Async Function Mainresdsp() As Task
        ' Crea una instancia de HttpClient
        Using clientdsp As New HttpClient()

        Dim dato As String = g_strnumeracion
        Dim da As String() = dato.Split("-")

        ' Crea una solicitud PUT

        Dim requestdsp = New HttpRequestMessage(HttpMethod.Put, g_strurlapi & "/api/ubl2.1/config/resolution")
        requestdsp.Headers.Add("accept", "application/json")
        requestdsp.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        requestdsp.Headers.Add("X-CSRF-TOKEN", " ")

        Dim dspstring = Me.dsp.Text
        Dim dspcontent = New StringContent(dspstring, Encoding.UTF8, "application/json")

        ' Asigna el contenido a la solicitud
        requestdsp.Content = dspcontent

        ' Envía la solicitud
        Dim response As HttpResponseMessage = Nothing
        Try
            response = Await clientdsp.SendAsync(requestdsp)
        Catch ex As Exception
            MessageBox.Show("La solicitud falló: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Using response
        If response.IsSuccessStatusCode Then
            MessageBox.Show("El Registro de Resolucion docuemnto soporte fue exitosa. Código de respuesta: " & response.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim mensajeError As String = Await response.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & response.StatusCode & vbCrLf & "Contenido del error: " & mensajeError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        response.EnsureSuccessStatusCode() ' Lanza una excepción si la respuesta no es exitosa

        ' Obtén el contenido de la respuesta
        Dim responseContenter = Await response.Content.ReadAsStringAsync()

        ' Muestra el contenido de la respuesta
        Console.WriteLine(responseContenter)
        End Using
        End Using
    End Function
    ''' <summary>
    ''' Asks for the numbering ranges of the software identified by g_strclavesoft and shows the
    ''' reply, re-indented, in txtdetalle. The identifier is placed into the JSON body without
    ''' escaping, so it must not contain quote or backslash characters.
    ''' </summary>
    Async Function consultarres() As Task
        ' Crea una instancia de HttpClient
        Using client As New HttpClient()
        ' Crea una solicitud POST
        Dim request = New HttpRequestMessage(HttpMethod.Post, g_strurlapi & "/api/ubl2.1/numbering-range")
        request.Headers.Add("accept", "application/json")
        request.Headers.Add("Authorization", "Bearer " & g_strtoken & "")
        request.Headers.Add("X-CSRF-TOKEN", " ")


        ' El body de la solicitud

        Dim requestBody As String = $"
         {{
            ""IDSoftware"": ""{g_strclavesoft}""
        }}"

        ' Crea el contenido del cuerpo de la solicitud
        Dim requestContent = New StringContent(requestBody, Encoding.UTF8, "application/json")

        ' Asigna el contenido a la solicitud
        request.Content = requestContent

        ' Envía la solicitud
        Dim response As HttpResponseMessage = Nothing
        Try
            response = Await client.SendAsync(request)
        Catch ex As Exception
            MessageBox.Show("La solicitud falló: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Using response
        ' On success the body must be a JSON object. An array or non-JSON text makes JObject.Parse
        ' fail, and an error box is shown instead of the text.
        If response.IsSuccessStatusCode Then
            ' Obtener el contenido JSON de la respuesta
            Dim json As String = Await response.Content.ReadAsStringAsync()
            ' Parsear el JSON a un objeto
            Dim jsonObj As JObject = Nothing
            Try
                jsonObj = JObject.Parse(json)
            Catch ex As JsonException
                MessageBox.Show("La respuesta no es un objeto JSON válido: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

            ' Mostrar el JSON en el TextBox txtdetalle
            Dim resultado As String = jsonObj.ToString(Formatting.Indented) ' Para mantener el formato JSON
            MessageBox.Show("La consulta Resolucion Facturacion fue exitosa. Código de respuesta: " & response.StatusCode, "Éxito", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The text box is filled only after the user dismisses the success box.
            txtdetalle.Text = resultado ' Asigna el JSON al TextBox
        Else
            Dim mensajeError As String = Await response.Content.ReadAsStringAsync()
            MessageBox.Show("La solicitud falló. Código de respuesta: " & response.StatusCode & vbCrLf & "Contenido del error: " & mensajeError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        response.EnsureSuccessStatusCode() ' Lanza una excepción si la respuesta no es exitosa

        ' Obtén el contenido de la respuesta
        Dim responseContent = Await response.Content.ReadAsStringAsync()

        ' Muestra el contenido de la respuesta
        Console.WriteLine(responseContent)
        End Using
        End Using
    End Function
End Class
