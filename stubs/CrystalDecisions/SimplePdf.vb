' Part of the stand-in for Crystal Reports (a report renderer that cannot run here): writes text
' lines as a small, valid PDF 1.4 file (Letter pages, Helvetica 11 pt, WinAnsi text, several pages
' when the lines do not fit on one).

Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Friend Module SimplePdf

        Private Const PageWidth As Integer = 612
        Private Const PageHeight As Integer = 792
        Private Const Margin As Integer = 72
        Private Const FontSize As Integer = 11
        Private Const Leading As Integer = 16
        ''' <summary>
        ''' Every page holds a fixed (792 − 2 × 72) \ 16 = 40 lines, so 41 lines give two pages,
        ''' whatever the report design says; Crystal Reports paginates by the page layout of the
        ''' report itself.
        ''' </summary>
        Private Const LinesPerPage As Integer = (PageHeight - 2 * Margin) \ Leading
        Private Const MaxChars As Integer = 85

        ' Unicode code points of WinAnsi codes 128 to 159, in order; 0 marks codes with no character.
        ' (Numbers, not a string literal: VB reads the curly quotes in a literal as plain quotes.)
        Private ReadOnly WinAnsiHigh As Integer() = {&H20AC, 0, &H201A, &H192, &H201E, &H2026, &H2020,
            &H2021, &H2C6, &H2030, &H160, &H2039, &H152, 0, &H17D, 0, 0, &H2018, &H2019, &H201C, &H201D,
            &H2022, &H2013, &H2014, &H2DC, &H2122, &H161, &H203A, &H153, 0, &H17E, &H178}

        Public Function Build(ByVal title As String, ByVal lines As List(Of String)) As Byte()
            ' Long lines are cut into pieces that fit the page width.
            Dim fitted As New List(Of String)
            For Each line As String In lines
                ' Lines are cut every 85 characters, even in the middle of a word, with no
                ' wrapping at spaces; Crystal Reports instead places text by the fields and widths
                ' of the report design.
                Do While line.Length > MaxChars
                    fitted.Add(line.Substring(0, MaxChars))
                    line = line.Substring(MaxChars)
                Loop
                fitted.Add(line)
            Next
            Dim pageCount As Integer = Math.Max(1, (fitted.Count + LinesPerPage - 1) \ LinesPerPage)

            ' Objects: 1 catalog, 2 pages, 3 font, 4 info, then a page and its content per page.
            Dim objects As New List(Of Byte())
            Dim kids As New StringBuilder
            For i As Integer = 0 To pageCount - 1
                kids.Append(5 + 2 * i).Append(" 0 R ")
            Next
            objects.Add(Ascii("<< /Type /Catalog /Pages 2 0 R >>"))
            objects.Add(Ascii("<< /Type /Pages /Kids [ " & kids.ToString() & "] /Count " & pageCount & " >>"))
            objects.Add(Ascii("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"))
            objects.Add(Concat(Ascii("<< /Title "), PdfString(title), Ascii(" /Producer (CrystalDecisions stand-in) >>")))
            For i As Integer = 0 To pageCount - 1
                Dim content As New MemoryStream
                Write(content, Ascii("BT /F1 " & FontSize & " Tf " & Leading & " TL " & Margin & " " & (PageHeight - Margin - FontSize) & " Td" & vbLf))
                For j As Integer = i * LinesPerPage To Math.Min(fitted.Count, (i + 1) * LinesPerPage) - 1
                    Write(content, PdfString(fitted(j)))
                    Write(content, Ascii(" Tj T*" & vbLf))
                Next
                Write(content, Ascii("ET" & vbLf))
                Dim data As Byte() = content.ToArray()
                objects.Add(Ascii("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & PageWidth & " " & PageHeight &
                    "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (6 + 2 * i) & " 0 R >>"))
                objects.Add(Concat(Ascii("<< /Length " & data.Length & " >>" & vbLf & "stream" & vbLf), data, Ascii("endstream")))
            Next

            Dim pdf As New MemoryStream
            Write(pdf, Ascii("%PDF-1.4" & vbLf & "%"))
            Write(pdf, New Byte() {&HE2, &HE3, &HCF, &HD3, 10})
            Dim offsets As New List(Of Long)
            For n As Integer = 0 To objects.Count - 1
                offsets.Add(pdf.Position)
                Write(pdf, Ascii((n + 1) & " 0 obj" & vbLf))
                Write(pdf, objects(n))
                Write(pdf, Ascii(vbLf & "endobj" & vbLf))
            Next
            Dim xrefAt As Long = pdf.Position
            Dim xref As New StringBuilder
            xref.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f" & vbCrLf)
            For Each offset As Long In offsets
                xref.Append(offset.ToString("0000000000") & " 00000 n" & vbCrLf)
            Next
            xref.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R /Info 4 0 R >>" & vbLf)
            xref.Append("startxref" & vbLf & xrefAt & vbLf & "%%EOF" & vbLf)
            Write(pdf, Ascii(xref.ToString()))
            Return pdf.ToArray()
        End Function

        ' A PDF literal string: ( ) \ escaped, text in WinAnsi (Latin-1 bytes for accented letters).
        Private Function PdfString(ByVal text As String) As Byte()
            Dim bytes As New List(Of Byte)
            bytes.Add(AscW("("c))
            For Each c As Char In text
                Dim code As Integer = AscW(c)
                If c = "("c OrElse c = ")"c OrElse c = "\"c Then
                    bytes.Add(AscW("\"c))
                ElseIf code < 32 Then
                    code = 32
                ElseIf (code >= 128 AndAlso code < 160) OrElse code > 255 Then
                    Dim k As Integer = Array.IndexOf(WinAnsiHigh, code)
                    code = If(k >= 0, 128 + k, AscW("?"c))
                End If
                bytes.Add(CByte(code))
            Next
            bytes.Add(AscW(")"c))
            Return bytes.ToArray()
        End Function

        Private Function Ascii(ByVal text As String) As Byte()
            Return Encoding.ASCII.GetBytes(text)
        End Function

        Private Function Concat(ByVal ParamArray parts As Byte()()) As Byte()
            Dim ms As New MemoryStream
            For Each part As Byte() In parts
                Write(ms, part)
            Next
            Return ms.ToArray()
        End Function

        Private Sub Write(ByVal stream As Stream, ByVal data As Byte())
            stream.Write(data, 0, data.Length)
        End Sub

    End Module

End Namespace
