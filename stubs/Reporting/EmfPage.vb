' Plain stand-in for the report viewer's EMF image renderer (Microsoft.Reporting.WinForms), which can't be had here.
' It writes the records of an enhanced metafile itself, because libgdiplus cannot record metafiles. libgdiplus also
' ignores the text records (EMR_EXTTEXTOUTW) when it plays a metafile, but fills paths; so each line of text is
' written as the glyph outlines of a monospaced font, filled in black, and the page's text is kept in a comment.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Linq
Imports System.Text

Namespace Microsoft.Reporting.WinForms

    Friend Class EmfPage
        Private Const Dpi As Single = 300
        Private Const EmrHeader As Integer = 1, EmrEof As Integer = 14, EmrMoveToEx As Integer = 27, EmrSelectObject As Integer = 37
        Private Const EmrBeginPath As Integer = 59, EmrEndPath As Integer = 60, EmrCloseFigure As Integer = 61, EmrFillPath As Integer = 62
        Private Const EmrGdiComment As Integer = 70, EmrPolyBezierTo16 As Integer = 88
        Private Const StockBlackBrush As Integer = &H80000004

        Private ReadOnly m_widthMm, m_heightMm As Single
        Private ReadOnly m_left, m_top, m_width, m_height As Integer
        Private ReadOnly m_emSize, m_lineHeight, m_advance As Single

        ''' <summary>A page of the given size and margins in millimetres, with 9 pt text.</summary>
        Public Sub New(ByVal widthMm As Single, ByVal heightMm As Single, ByVal leftMm As Single, ByVal topMm As Single, ByVal rightMm As Single, ByVal bottomMm As Single)
            m_widthMm = widthMm
            m_heightMm = heightMm
            m_left = Pixels(leftMm)
            m_top = Pixels(topMm)
            m_width = Pixels(widthMm - leftMm - rightMm)
            m_height = Pixels(heightMm - topMm - bottomMm)
            m_emSize = 9 * Dpi / 72
            m_lineHeight = m_emSize * 1.2F
            Using font As New Font(FontFamily.GenericMonospace, m_emSize, GraphicsUnit.Pixel), bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                m_advance = g.MeasureString(New String("M"c, 50), font, PointF.Empty, StringFormat.GenericTypographic).Width / 50
            End Using
        End Sub

        ''' <summary>Splits the lines into pages; a line wider than the page goes on in the next line.</summary>
        Public Function Paginate(ByVal lines As IEnumerable(Of String)) As List(Of List(Of String))
            Dim columns As Integer = Math.Max(1, CInt(Math.Floor(m_width / m_advance)))
            Dim rows As Integer = Math.Max(1, CInt(Math.Floor(m_height / m_lineHeight)))
            Dim pages As New List(Of List(Of String)) From {New List(Of String)}
            For Each line As String In lines
                Dim rest As String = If(line, "")
                Do
                    If pages(pages.Count - 1).Count = rows Then pages.Add(New List(Of String))
                    pages(pages.Count - 1).Add(rest.Substring(0, Math.Min(columns, rest.Length)))
                    rest = rest.Substring(Math.Min(columns, rest.Length))
                Loop While rest.Length > 0
            Next
            Return pages
        End Function

        ''' <summary>Writes one page as an enhanced metafile, leaving the stream at its end.</summary>
        Public Sub Write(ByVal stream As Stream, ByVal lines As IList(Of String))
            Dim records As New List(Of Byte())
            Dim text As Byte() = Encoding.Unicode.GetBytes(String.Join(vbCrLf, lines))
            ' The comment is not the first record: libgdiplus reads a first comment as an EMF+ header.
            records.Add(Record(EmrSelectObject, StockBlackBrush))
            records.Add(Record(EmrGdiComment, New Integer() {text.Length}, text))
            Using family As FontFamily = FontFamily.GenericMonospace
                For i As Integer = 0 To lines.Count - 1
                    If lines(i).Trim().Length = 0 Then Continue For
                    Using path As New GraphicsPath()
                        path.AddString(lines(i), family, CInt(FontStyle.Regular), m_emSize, New PointF(m_left, m_top + i * m_lineHeight), StringFormat.GenericTypographic)
                        AddOutline(records, path)
                    End Using
                Next
            End Using
            records.Add(Record(EmrEof, 0, 16, 20))
            Dim size As Integer = 88
            For Each r As Byte() In records
                size += r.Length
            Next
            Dim w As New BinaryWriter(stream)
            Dim pageWidth As Integer = Pixels(m_widthMm), pageHeight As Integer = Pixels(m_heightMm)
            For Each value As Integer In New Integer() {EmrHeader, 88, 0, 0, pageWidth - 1, pageHeight - 1,
                                                        0, 0, CInt(m_widthMm * 100) - 1, CInt(m_heightMm * 100) - 1,
                                                        &H464D4520, &H10000, size, records.Count + 1, 1, 0, 0, 0,
                                                        pageWidth, pageHeight, CInt(m_widthMm), CInt(m_heightMm)}
                w.Write(value)
            Next
            For Each r As Byte() In records
                w.Write(r)
            Next
            w.Flush()
        End Sub

        ''' <summary>Adds the path's figures as one filled path: MoveTo, Bezier curves (lines as straight ones), CloseFigure.</summary>
        Private Shared Sub AddOutline(ByVal records As List(Of Byte()), ByVal path As GraphicsPath)
            If path.PointCount = 0 Then Return
            Dim points As PointF() = path.PathPoints
            Dim types As Byte() = path.PathTypes
            records.Add(Record(EmrBeginPath))
            Dim i As Integer = 0
            While i < points.Length
                records.Add(Record(EmrMoveToEx, CInt(points(i).X), CInt(points(i).Y)))
                Dim curve As New List(Of Integer)
                Dim closed As Boolean = False
                Dim j As Integer = i + 1
                While j < points.Length AndAlso (types(j) And 7) <> 0 AndAlso Not closed
                    If (types(j) And 7) = 3 Then
                        curve.AddRange({Point16(points(j)), Point16(points(j + 1)), Point16(points(j + 2))})
                        closed = (types(j + 2) And &H80) <> 0
                        j += 3
                    Else
                        curve.AddRange({Point16(points(j - 1)), Point16(points(j)), Point16(points(j))})
                        closed = (types(j) And &H80) <> 0
                        j += 1
                    End If
                End While
                Dim header As Integer() = {0, 0, 0, 0, curve.Count}
                records.Add(Record(EmrPolyBezierTo16, header.Concat(curve).ToArray()))
                If closed Then records.Add(Record(EmrCloseFigure))
                i = j
            End While
            records.Add(Record(EmrEndPath))
            records.Add(Record(EmrFillPath, 0, 0, 0, 0))
        End Sub

        ''' <summary>A point as two 16-bit coordinates in one 32-bit value.</summary>
        Private Shared Function Point16(ByVal p As PointF) As Integer
            Return (CInt(p.X) And &HFFFF) Or (CInt(p.Y) << 16)
        End Function

        Private Shared Function Record(ByVal type As Integer, ByVal ParamArray values As Integer()) As Byte()
            Return Record(type, values, New Byte() {})
        End Function

        ''' <summary>A record: type, size, the 32-bit values, then the data padded to four bytes.</summary>
        Private Shared Function Record(ByVal type As Integer, ByVal values As Integer(), ByVal data As Byte()) As Byte()
            Dim result(8 + 4 * values.Length + ((data.Length + 3) \ 4) * 4 - 1) As Byte
            BitConverter.GetBytes(type).CopyTo(result, 0)
            BitConverter.GetBytes(result.Length).CopyTo(result, 4)
            For k As Integer = 0 To values.Length - 1
                BitConverter.GetBytes(values(k)).CopyTo(result, 8 + 4 * k)
            Next
            data.CopyTo(result, 8 + 4 * values.Length)
            Return result
        End Function

        Private Shared Function Pixels(ByVal millimetres As Single) As Integer
            Return CInt(millimetres / 25.4F * Dpi)
        End Function
    End Class

End Namespace
