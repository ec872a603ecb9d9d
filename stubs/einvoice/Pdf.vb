' Part of the e-invoicing API stand-in (see Program.vb): writes a one-page PDF 1.4 (Helvetica, WinAnsi text) of the
' lines it is given, which is the "PDF of the document" the API serves under /storage/<nit>/<file>.pdf.
Friend Module Pdf
    Private ReadOnly Latin1 As Encoding = Encoding.GetEncoding("iso-8859-1")

    Friend Function Documento(renglones As IEnumerable(Of String)) As Byte()
        Dim contenido As New StringBuilder("BT /F1 14 Tf 50 760 Td 16 TL")
        Dim primero As Boolean = True
        For Each r As String In renglones.Take(44)
            contenido.Append(If(primero, " (", " T* (")).Append(Escapar(r)).Append(") Tj")
            If primero Then contenido.Append(" /F1 10 Tf")
            primero = False
        Next
        contenido.Append(" ET")
        Dim flujo As Byte() = Latin1.GetBytes(contenido.ToString())
        Dim objetos As String() = {
            "<< /Type /Catalog /Pages 2 0 R >>",
            "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
            "<< /Length " & flujo.Length & " >>" & vbLf & "stream" & vbLf & Latin1.GetString(flujo) & vbLf & "endstream"}
        Dim pdf As New StringBuilder("%PDF-1.4" & vbLf)
        Dim posiciones As New List(Of Integer)
        For i As Integer = 0 To objetos.Length - 1
            posiciones.Add(pdf.Length)
            pdf.Append(i + 1).Append(" 0 obj" & vbLf).Append(objetos(i)).Append(vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = pdf.Length
        pdf.Append("xref" & vbLf & "0 " & objetos.Length + 1 & vbLf & "0000000000 65535 f " & vbLf)
        For Each p In posiciones
            pdf.Append(p.ToString("0000000000")).Append(" 00000 n " & vbLf)
        Next
        pdf.Append("trailer" & vbLf & "<< /Size " & objetos.Length + 1 & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return Latin1.GetBytes(pdf.ToString())
    End Function

    ' One character a byte (so string lengths are byte offsets); characters outside Latin-1 become "?".
    Private Function Escapar(texto As String) As String
        Dim sb As New StringBuilder()
        For Each c As Char In texto
            If c = "\"c OrElse c = "("c OrElse c = ")"c Then sb.Append("\"c)
            sb.Append(If(AscW(c) > 255 OrElse AscW(c) < 32, "?"c, c))
        Next
        Return sb.ToString()
    End Function
End Module
