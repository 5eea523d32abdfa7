Imports System.Drawing.Drawing2D

''' <summary>
''' Draws a text along a path, as Form1's getText1 and getText2 ask: the characters of TextTOP
''' stand one after another on the path's line segments, each turned to the direction of the
''' segment under it.
''' </summary>
Public Class TextOnPath

    Public Property PathDataTOP As PathData
    Public Property FontTOP As Font
    Public Property FillColorTOP As Color
    ''' <summary>Colour of outline 1, drawn FontOutlineSize1 pixels wide.</summary>
    Public Property ColorTOP1 As Color
    ''' <summary>Colour of outline 2, drawn FontOutlineSize2 pixels wide under outline 1.</summary>
    Public Property ColorTOP2 As Color
    Public Property TextTOP As String
    Public Property ShowPath As Boolean
    ''' <summary>Puts the run of characters at the start, the centre or the end of the path.</summary>
    Public Property PathAlignTOP As PathAlign
    ''' <summary>Scales the advance from one character to the next; 100 is the font's own spacing.</summary>
    Public Property LetterSpacePercentage As Integer = 100
    ''' <summary>Puts the characters over the path (baseline on it), centred on it or under it.</summary>
    Public Property TextPathPosition As TextPosition

    ''' <summary>
    ''' Returns the text on a transparent bitmap trimmed to it. Outline 2 is drawn first, then
    ''' outline 1, then the fill; an outline of size 0 is not drawn. A pen is centred on the
    ''' letters' edges, so an outline shows half its width outside the fill.
    ''' </summary>
    Public Function TextOnPathBitmap() As Bitmap
        Dim pts As PointF() = PathDataTOP.Points
        Dim family As FontFamily = FontTOP.FontFamily
        Dim style As FontStyle = FontTOP.Style
        Dim sf As New StringFormat(StringFormat.GenericTypographic)
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces

        ' Length of each segment and of the whole path.
        Dim segLen(pts.Length - 2) As Single, pathLen As Single
        For i As Integer = 0 To pts.Length - 2
            segLen(i) = CSng(Math.Sqrt((pts(i + 1).X - pts(i).X) ^ 2 + (pts(i + 1).Y - pts(i).Y) ^ 2))
            pathLen += segLen(i)
        Next

        ' The font's size in pixels, each character's own width and the run's length.
        Dim emSize As Single, charW(TextTOP.Length - 1) As Single, runLen As Single
        Using measure As Graphics = Graphics.FromImage(New Bitmap(1, 1))
            emSize = FontTOP.SizeInPoints * measure.DpiY / 72
            For c As Integer = 0 To TextTOP.Length - 1
                charW(c) = measure.MeasureString(TextTOP(c), FontTOP, PointF.Empty, sf).Width
                runLen += charW(c) * LetterSpacePercentage / 100
            Next
        End Using

        ' Top of the characters' line box relative to the path: the baseline on the path (over),
        ' the middle of ascent and descent on it (centre), or the top on it (under).
        Dim ascent As Single = emSize * family.GetCellAscent(style) / family.GetEmHeight(style)
        Dim descent As Single = emSize * family.GetCellDescent(style) / family.GetEmHeight(style)
        Dim dy As Single
        Select Case TextPathPosition
            Case TextPosition.OverPath : dy = -ascent
            Case TextPosition.CenterPath : dy = -(ascent + descent) / 2
        End Select

        Dim d As Single
        Select Case PathAlignTOP
            Case PathAlign.Center : d = (pathLen - runLen) / 2
            Case PathAlign.Right : d = pathLen - runLen
        End Select

        ' Each character's middle stands at distance d + half its width along the path, on the
        ' segment there (before the start the first segment, past the end the last, extended).
        Dim textPath As New GraphicsPath
        For c As Integer = 0 To TextTOP.Length - 1
            Dim mid As Single = d + charW(c) / 2, s As Integer = 0, segStart As Single = 0
            Do While s < segLen.Length - 1 AndAlso segStart + segLen(s) < mid
                segStart += segLen(s)
                s += 1
            Loop
            Dim p0 As PointF = pts(s), p1 As PointF = pts(s + 1)
            Dim t As Single = (mid - segStart) / segLen(s)
            Dim glyph As New GraphicsPath
            glyph.AddString(TextTOP(c), family, style, emSize, New PointF(-charW(c) / 2, dy), sf)
            Dim m As New Matrix
            m.Translate(p0.X + (p1.X - p0.X) * t, p0.Y + (p1.Y - p0.Y) * t)
            m.Rotate(CSng(Math.Atan2(p1.Y - p0.Y, p1.X - p0.X) * 180 / Math.PI))
            glyph.Transform(m)
            textPath.AddPath(glyph, False)
            glyph.Dispose()
            d += charW(c) * LetterSpacePercentage / 100
        Next

        ' The bitmap holds the text, its widest outline and, when shown, the path.
        Dim bounds As RectangleF = textPath.GetBounds()
        If ShowPath Then bounds = RectangleF.Union(bounds, New GraphicsPath(pts, PathDataTOP.Types).GetBounds())
        bounds.Inflate(Math.Max(FontOutlineSize1, FontOutlineSize2) / 2 + 2, Math.Max(FontOutlineSize1, FontOutlineSize2) / 2 + 2)
        Dim bmp As New Bitmap(CInt(Math.Ceiling(bounds.Width)), CInt(Math.Ceiling(bounds.Height)))

        Using g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TranslateTransform(-bounds.X, -bounds.Y)
            If ShowPath Then
                g.DrawLines(New Pen(FillColorTOP), pts)
            End If
            If FontOutlineSize2 > 0 Then
                g.DrawPath(New Pen(ColorTOP2, FontOutlineSize2) With {.LineJoin = LineJoin.Round}, textPath)
            End If
            If FontOutlineSize1 > 0 Then
                g.DrawPath(New Pen(ColorTOP1, FontOutlineSize1) With {.LineJoin = LineJoin.Round}, textPath)
            End If
            g.FillPath(New SolidBrush(FillColorTOP), textPath)
        End Using
        textPath.Dispose()

        Return TrimBitmap(bmp)
    End Function

End Class
