' Part of the report-engine stand-in (see ReportDocument.vb): writes text lines as a plain PDF
' (A4 pages, Courier 8 pt, WinAnsi text, long lines wrapped) with the report name as its title.

Imports System.IO
Imports System.Text

Friend Module PlainPdf

    Private Const LineeXPagina As Integer = 76
    Private Const CaratteriXLinea As Integer = 108

    Friend Sub Write(ByVal fileName As String, ByVal titolo As String, ByVal righe As IEnumerable(Of String))
        Dim linee As New List(Of String)
        For Each riga As String In righe
            Dim s As String = If(riga, "").Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " ")
            Do
                ' Each line is cut every 108 characters, ignoring word boundaries, and pages break
                ' every 76 lines. The engine's own PDF export follows the template's layout, fonts
                ' and page breaks instead.
                linee.Add(s.Substring(0, Math.Min(s.Length, CaratteriXLinea)))
                s = s.Substring(Math.Min(s.Length, CaratteriXLinea))
            Loop While s.Length > 0
        Next
        Dim pagine As New List(Of List(Of String))
        For i As Integer = 0 To Math.Max(linee.Count - 1, 0) Step LineeXPagina
            pagine.Add(linee.GetRange(i, Math.Min(LineeXPagina, linee.Count - i)))
        Next

        ' objects: 1 catalog, 2 pages, 3 font, 4 info, then page and content per page
        Dim oggetti As New List(Of Byte())
        Dim figli As New StringBuilder
        For n As Integer = 0 To pagine.Count - 1
            figli.Append(5 + 2 * n).Append(" 0 R ")
        Next
        oggetti.Add(Ascii("<< /Type /Catalog /Pages 2 0 R >>"))
        oggetti.Add(Ascii("<< /Type /Pages /Kids [" & figli.ToString() & "] /Count " & pagine.Count & " >>"))
        oggetti.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /Courier /Encoding /WinAnsiEncoding >>"))
        oggetti.Add(Concat(Ascii("<< /Title "), Stringa(titolo), Ascii(" /Producer (report stand-in) >>")))
        For n As Integer = 0 To pagine.Count - 1
            oggetti.Add(Ascii("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (6 + 2 * n) & " 0 R >>"))
            Dim flusso As New MemoryStream
            Scrivi(flusso, Ascii("BT /F1 8 Tf 10 TL 36 806 Td" & vbLf))
            For Each linea As String In pagine(n)
                Scrivi(flusso, Stringa(linea))
                Scrivi(flusso, Ascii(" Tj T*" & vbLf))
            Next
            Scrivi(flusso, Ascii("ET" & vbLf))
            Dim contenuto As Byte() = flusso.ToArray()
            oggetti.Add(Concat(Ascii("<< /Length " & contenuto.Length & " >>" & vbLf & "stream" & vbLf), contenuto, Ascii(vbLf & "endstream")))
        Next

        Using f As New FileStream(fileName, FileMode.Create, FileAccess.Write)
            Scrivi(f, Ascii("%PDF-1.4" & vbLf))
            Scrivi(f, New Byte() {&H25, &HE2, &HE3, &HCF, &HD3, &HA})
            Dim posizioni As New List(Of Long)
            For i As Integer = 0 To oggetti.Count - 1
                posizioni.Add(f.Position)
                Scrivi(f, Ascii((i + 1) & " 0 obj" & vbLf))
                Scrivi(f, oggetti(i))
                Scrivi(f, Ascii(vbLf & "endobj" & vbLf))
            Next
            Dim xref As Long = f.Position
            Dim tabella As New StringBuilder
            tabella.Append("xref" & vbLf & "0 " & (oggetti.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each p As Long In posizioni
                tabella.Append(p.ToString("0000000000")).Append(" 00000 n " & vbLf)
            Next
            tabella.Append("trailer" & vbLf & "<< /Size " & (oggetti.Count + 1) & " /Root 1 0 R /Info 4 0 R >>" & vbLf)
            tabella.Append("startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            Scrivi(f, Ascii(tabella.ToString()))
        End Using
    End Sub

    ''' <summary>A PDF literal string in WinAnsi: ( ) \ escaped, characters outside it as '?'.</summary>
    Private Function Stringa(ByVal s As String) As Byte()
        Dim b As New List(Of Byte)
        b.Add(AscW("("c))
        For Each c As Char In s
            Dim codice As Integer = AscW(c)
            If c = "("c OrElse c = ")"c OrElse c = "\"c Then
                b.Add(AscW("\"c)) : b.Add(CByte(codice))
            ElseIf c = "€"c Then
                b.Add(&H80)
            ElseIf (codice >= 32 AndAlso codice < 127) OrElse (codice >= 160 AndAlso codice <= 255) Then
                b.Add(CByte(codice))
            Else
                b.Add(AscW("?"c))
            End If
        Next
        b.Add(AscW(")"c))
        Return b.ToArray()
    End Function

    Private Function Ascii(ByVal s As String) As Byte()
        Return Encoding.ASCII.GetBytes(s)
    End Function

    Private Function Concat(ByVal ParamArray parti As Byte()()) As Byte()
        Dim m As New MemoryStream
        For Each p As Byte() In parti
            m.Write(p, 0, p.Length)
        Next
        Return m.ToArray()
    End Function

    Private Sub Scrivi(ByVal s As Stream, ByVal b As Byte())
        s.Write(b, 0, b.Length)
    End Sub

End Module
