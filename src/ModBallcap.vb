' Holds the shared state of a ballcap template editor and paints it onto a 512x512 surface. The
' state covers twelve colors, style selectors, font settings, logo flags and imported bitmaps.
' Each Draw routine reads these module fields, builds its own brushes, paths or resource images,
' paints one layer through the supplied PaintEventArgs, then disposes what it created. Callers
' choose the call order, and later layers paint over earlier ones, so DrawJerseyBase must run
' first because it fills the whole canvas. SetImgOpacity returns a faded copy of an image, which
' the texture and shading layers use.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Module ModBallcap

#Region "Variables"

    'Actually important
    Public TempTeamName As String
    ''' <summary>
    ''' DrawLogoOrText checks fromImage and fromFont separately, so when both are True the image
    ''' logo and the text logos are all drawn.
    ''' </summary>
    Public fromImage As Boolean = True
    Public fromFont As Boolean = False
    ''' <summary>
    ''' DrawExtraLayer reads only UseExtraLayer, ImportedLayer and layerCount from here. layerCount
    ''' is the inclusive last index it draws, so layerCount = 2 draws ImportedLayer(0), (1) and (2),
    ''' and it must not exceed the array's upper bound.
    ''' </summary>
    Public UseExtraLayer As Boolean = False
    Public ConfirmExit As Boolean = True
    Public AutoUpdateOn As Boolean = True
    Public layerCount As Integer
    Public ImportedLayer() As Bitmap

    'Might be important
    Public strLetter1 As String
    ''' <summary>
    ''' DrawLogoOrText only tests these for being non-empty, and VB's &lt;&gt; treats Nothing as
    ''' equal to String.Empty, so an unset letter draws nothing.
    ''' </summary>
    Public strLetter2 As String

    '"The Beard"
    Public c1 As Color = Color.FromArgb(21, 53, 133)           'Front
    Public c2 As Color = Color.FromArgb(213, 0, 50)            'Mountain
    Public c3 As Color = Color.FromArgb(49, 49, 49)            'Back
    Public c4 As Color = Color.FromArgb(213, 0, 50)            'Snap Button
    Public c5 As Color = Color.FromArgb(213, 0, 50)            'Stitching
    Public c6 As Color = Color.FromArgb(0, 0, 0)               'Texture Detail 1
    Public c7 As Color = Color.FromArgb(255, 255, 255)         'Pinstripes
    Public c8 As Color = Color.FromArgb(255, 255, 255)         'Bi-Color Side
    Public c9 As Color = Color.FromArgb(213, 0, 50)            'Eyelets
    Public c10 As Color = Color.FromArgb(255, 255, 255)        'Color 10
    Public c11 As Color = Color.FromArgb(255, 255, 255)        'Color 11
    Public c12 As Color = Color.FromArgb(0, 0, 0)              'Color 12

    'Font Settings
    Public selFontSize As Single = 120
    Public selFontStyle As FontStyle = FontStyle.Regular
    ''' <summary>
    ''' The font is built once, when the module initializes, from the two fields above. Assigning
    ''' selFontSize or selFontStyle later does not change selFont unless a new Font is assigned to
    ''' it.
    ''' </summary>
    Public selFont As New Font("Arial Black", selFontSize, selFontStyle)
    ''' <summary>
    ''' None of the fields from noText through lockText is read by the drawing routines in this
    ''' module.
    ''' </summary>
    Public noText As Boolean = True
    Public noText2 As Boolean = True
    Public FontOutlineSize1 As Byte = 0
    Public FontOutlineSize2 As Byte = 0
    Public selTextAngle1 As Single = 0.0
    Public selTextAngle2 As Single = 0.0
    Public UseText2 As Boolean = True
    Public lockText As Boolean = False

    'Decorative Stuff
    Public selPinstripes As Byte = 0
    Public selBill As Byte = 0
    Public selBiColor As Boolean = False
    Public selEyelets As Boolean = False
    ''' <summary>
    ''' The two shading flags are independent. When both are set, DrawShading paints the light image
    ''' first and the dark one over it.
    ''' </summary>
    Public selShadingLight As Boolean = True
    Public selShadingDark As Boolean = False
    ''' <summary>
    ''' These become alpha multipliers in SetImgOpacity: at 0.25, a fully opaque pixel (alpha 255)
    ''' ends up at about 64.
    ''' </summary>
    Public imgOpacityLight As Single = 0.25
    Public imgOpacityDark As Single = 0.2

    'Texture
    Public selTexture As Byte = 0
    Public textureOpacity As Single = 0.25

#End Region

    ''' <summary>
    ''' Paints the flat color regions that every other layer draws over: a full-canvas c1 fill, a c2
    ''' rectangle, a c3 rectangle in the top-left corner and a small c4 circle near the bottom-right
    ''' corner.
    ''' </summary>
    Public Sub DrawJerseyBase(e As PaintEventArgs)

        Dim brush1 As Brush = New SolidBrush(Color.FromArgb(c1.R, c1.G, c1.B))
        Dim brush2 As Brush = New SolidBrush(Color.FromArgb(c2.R, c2.G, c2.B))
        Dim brush3 As Brush = New SolidBrush(Color.FromArgb(c3.R, c3.G, c3.B))
        Dim brush4 As Brush = New SolidBrush(Color.FromArgb(c4.R, c4.G, c4.B))

        ' The rectangle runs from -1 to 512 on both axes, so every pixel of the 512x512 surface is
        ' covered whatever was there before.
        e.Graphics.FillRectangle(brush1, -1, -1, 513, 513)
        e.Graphics.FillRectangle(brush2, 208, 119, 221, 159)
        e.Graphics.FillRectangle(brush3, 0, 0, 202, 158)
        ' The 24x24 bounding box at (473,487) puts the circle's center at (485,499).
        e.Graphics.FillEllipse(brush4, 473, 487, 24, 24)

        brush1.Dispose()
        brush2.Dispose()
        brush3.Dispose()
        brush4.Dispose()

    End Sub

    ''' <summary>
    ''' Style 1 fills four Bezier shapes in two mirrored pairs. Style 2 fills one curved band and
    ''' style 3 one closed outline, both in c11.
    ''' </summary>
    Public Sub DrawBill(e As PaintEventArgs)

        Select Case selBill

            Case 1
                Dim pBill As New GraphicsPath
                Dim brush11 As Brush = New SolidBrush(Color.FromArgb(c11.R, c11.G, c11.B))
                Dim brush12 As Brush = New SolidBrush(Color.FromArgb(c12.R, c12.G, c12.B))

                'Right M
                pBill.Reset()
                ' The right-hand pair mirrors the left about x = 319: 259 maps to 638 - 259 = 379,
                ' and 286 maps to 352, as in the shapes below. Each shape is three cubic Beziers
                ' whose endpoints chain back to the start, and FillPath treats the open figure as
                ' closed.
                pBill.AddBezier(New Point(259, 173), New Point(237, 206), New Point(243, 252), New Point(286, 273))
                ' All four points of this Bezier collapse onto its ends, so it acts as a straight
                ' 4-pixel segment from (286,273) up to (286,269).
                pBill.AddBezier(New Point(286, 273), New Point(286, 273), New Point(286, 273), New Point(286, 269))
                pBill.AddBezier(New Point(286, 269), New Point(251, 244), New Point(244, 211), New Point(265, 176))
                ' Reset is needed before every new shape, or the next FillPath would refill the
                ' earlier curves in the other color.
                e.Graphics.FillPath(brush12, pBill)

                'Left M
                pBill.Reset()
                pBill.AddBezier(New Point(216, 135), New Point(225, 152), New Point(242, 164), New Point(262, 175))
                pBill.AddBezier(New Point(262, 175), New Point(244, 204), New Point(241, 240), New Point(284, 272))
                pBill.AddBezier(New Point(284, 272), New Point(211, 250), New Point(219, 193), New Point(216, 135))
                e.Graphics.FillPath(brush11, pBill)

                'Right M
                pBill.Reset()
                pBill.AddBezier(New Point(379, 173), New Point(401, 206), New Point(395, 252), New Point(352, 273))
                pBill.AddBezier(New Point(352, 273), New Point(352, 273), New Point(352, 273), New Point(352, 269))
                pBill.AddBezier(New Point(352, 269), New Point(387, 244), New Point(394, 211), New Point(373, 176))
                e.Graphics.FillPath(brush12, pBill)

                'Left M
                pBill.Reset()
                pBill.AddBezier(New Point(376, 175), New Point(396, 164), New Point(413, 152), New Point(422, 135))
                pBill.AddBezier(New Point(422, 135), New Point(419, 193), New Point(427, 250), New Point(354, 272))
                pBill.AddBezier(New Point(354, 272), New Point(397, 240), New Point(394, 204), New Point(376, 175))
                e.Graphics.FillPath(brush11, pBill)

                pBill.Dispose()
                brush11.Dispose()
                brush12.Dispose()

            Case 2
                'Style 2
                Dim pBill As New GraphicsPath
                Dim brush11 As Brush = New SolidBrush(Color.FromArgb(c11.R, c11.G, c11.B))

                pBill.Reset()
                ' All six Beziers go into one figure. GraphicsPath joins the end of one segment to
                ' the start of the next with a straight line, so (422,133) links to (415,146). The
                ' figure runs down the outer edge and back up the inner edge, which fills a
                ' crescent-shaped band.
                pBill.AddBezier(New Point(216, 135), New Point(217, 166), New Point(215, 218), New Point(237, 244))
                pBill.AddBezier(New Point(237, 244), New Point(273, 288), New Point(361, 288), New Point(399, 246))
                pBill.AddBezier(New Point(399, 246), New Point(424, 219), New Point(419, 168), New Point(422, 133))
                pBill.AddBezier(New Point(415, 146), New Point(414, 173), New Point(412, 210), New Point(398, 233))
                pBill.AddBezier(New Point(398, 233), New Point(365, 277), New Point(281, 283), New Point(245, 240))
                pBill.AddBezier(New Point(245, 240), New Point(224, 214), New Point(225, 178), New Point(223, 147))
                e.Graphics.FillPath(brush11, pBill)

                pBill.Dispose()
                brush11.Dispose()


            Case 3
                '2018 style
                Dim pBill As New GraphicsPath
                Dim brush11 As Brush = New SolidBrush(Color.FromArgb(c11.R, c11.G, c11.B))

                pBill.Reset()
                ' AddBeziers needs 3n+1 points. These 13 points make 4 curves, each starting where
                ' the last ended, from (215,131) round to (347,187).
                pBill.AddBeziers({New Point(215, 131), New Point(227, 196), New Point(254, 258), New Point(299, 277), New Point(315, 280), New Point(331, 279), New Point(347, 275), New Point(390, 250), New Point(415, 194), New Point(422, 129), New Point(419, 157), New Point(379, 176), New Point(347, 187)})
                ' The lines and the final Bezier trace the inner edge back toward the start. The
                ' last line ends on (215,131), the figure's first point, so the outline closes.
                pBill.AddLines({New Point(347, 187), New Point(318, 191), New Point(292, 187)})
                pBill.AddBezier(New Point(292, 187), New Point(264, 178), New Point(238, 165), New Point(222, 146))
                pBill.AddLine(New Point(222, 146), New Point(215, 131))
                e.Graphics.FillPath(brush11, pBill)

                pBill.Dispose()
                brush11.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Draws each non-Nothing ImportedLayer entry from index 0 through layerCount, stretched to the
    ''' full 512x512 canvas, so later entries cover earlier ones. It does nothing unless
    ''' UseExtraLayer is True and the array exists.
    ''' </summary>
    Public Sub DrawExtraLayer(e As PaintEventArgs)

        If UseExtraLayer = True Then
            If ImportedLayer Is Nothing Then
            Else
                For i As Integer = 0 To layerCount
                    If ImportedLayer(i) Is Nothing Then
                    Else
                        e.Graphics.DrawImage(ImportedLayer(i), 0, 0, 512, 512)
                    End If
                Next
            End If
        End If
    End Sub

    Public Sub DrawStitches(e As PaintEventArgs)

        ' Each My.Resources access returns its own image instance, so this one is disposed right
        ' after it is drawn. The overlay is stretched to cover the canvas.
        Dim imgStitching As Image = My.Resources.stitches
        e.Graphics.DrawImage(imgStitching, 0, 0, 512, 512)
        imgStitching.Dispose()

    End Sub

    ''' <summary>
    ''' When selBiColor is set, fills two closed Bezier panels with c8, one on the left side of the
    ''' template and one on the lower right.
    ''' </summary>
    Public Sub DrawBiColorSides(e As PaintEventArgs)

        If selBiColor Then

            Dim p As New GraphicsPath
            Dim brush8 As Brush = New SolidBrush(Color.FromArgb(c8.R, c8.G, c8.B))

            p.Reset()

            ' The 22 points make 7 cubic curves (3 x 7 + 1), and the last point returns to (1,378)
            ' to close the panel.
            p.AddBeziers({New Point(1, 378), New Point(64, 330), New Point(187, 314), New Point(247, 328), New Point(258, 330), New Point(258, 333), New Point(246, 334), New Point(244, 359), New Point(240, 399), New Point(235, 428), New Point(218, 456), New Point(202, 478), New Point(182, 504), New Point(173, 501), New Point(165, 502), New Point(158, 511), New Point(127, 501), New Point(83, 482), New Point(57, 459), New Point(33, 434), New Point(17, 412), New Point(1, 378)})
            e.Graphics.FillPath(brush8, p)

            ' Without this Reset the second FillPath would also refill the first panel. The 25
            ' points below make 8 curves (3 x 8 + 1) that end back at (253,492).
            p.Reset()
            p.AddBeziers({New Point(253, 492), New Point(252, 430), New Point(326, 314), New Point(387, 277), New Point(409, 299), New Point(426, 322), New Point(442, 351), New Point(465, 403), New Point(454, 460), New Point(476, 471), New Point(465, 472), New Point(445, 474), New Point(445, 491), New Point(396, 503), New Point(366, 510), New Point(352, 510), New Point(326, 508), New Point(292, 497), New Point(273, 491), New Point(267, 494), New Point(264, 493), New Point(260, 488), New Point(258, 488), New Point(257, 495), New Point(253, 492)})
            e.Graphics.FillPath(brush8, p)

            p.Dispose()
            brush8.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' When selEyelets is set, fills two small c9 loops, then draws the two eyelet images over them
    ''' at full canvas size. The fills must come first, or they would cover the images.
    ''' </summary>
    Public Sub DrawEyelets(e As PaintEventArgs)

        If selEyelets Then
            Dim p As New GraphicsPath
            Dim imgEyelets1 As Image = My.Resources.eyelets1
            Dim imgEyelets2 As Image = My.Resources.eyelets2
            Dim brush9 As Brush = New SolidBrush(Color.FromArgb(c9.R, c9.G, c9.B))

            p.Reset()
            ' The 13 points make 4 curves, forming a loop about 11 pixels across, spanning x 70 to
            ' 81 and y 246 to 259. The second loop spans x 132 to 143.
            p.AddBeziers({New Point(70, 254), New Point(70, 252), New Point(72, 248), New Point(75, 247), New Point(78, 246), New Point(80, 248), New Point(81, 251), New Point(81, 254), New Point(78, 257), New Point(76, 258), New Point(73, 259), New Point(70, 257), New Point(70, 254)})
            e.Graphics.FillPath(brush9, p)
            p.Reset()
            p.AddBeziers({New Point(132, 251), New Point(133, 248), New Point(135, 246), New Point(138, 247), New Point(141, 248), New Point(143, 252), New Point(143, 255), New Point(143, 258), New Point(140, 259), New Point(138, 258), New Point(135, 257), New Point(132, 254), New Point(132, 251)})
            e.Graphics.FillPath(brush9, p)
            e.Graphics.DrawImage(imgEyelets1, 0, 0, 512, 512)
            e.Graphics.DrawImage(imgEyelets2, 0, 0, 512, 512)

            p.Dispose()
            imgEyelets1.Dispose()
            imgEyelets2.Dispose()
            brush9.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Each style draws 2-pixel c7 lines in three groups: upper left, lower left and lower right.
    ''' Bent stripes are two separate DrawLine calls that share a point. Style 1 is the densest.
    ''' Every line of style 3 also appears in style 2, so style 3 is a thinned-out style 2.
    ''' </summary>
    Public Sub DrawPinstripes(e As PaintEventArgs)

        Select Case selPinstripes

            Case 1
                Dim brush7 As Brush = New SolidBrush(Color.FromArgb(c7.R, c7.G, c7.B))
                Dim Pen7 As New Pen(brush7, 2)

                ' The first group fans out from points near (96..119, 159..165) down to ends near
                ' y = 320.
                e.Graphics.DrawLine(Pen7, New Point(96, 160), New Point(32, 224))
                e.Graphics.DrawLine(Pen7, New Point(32, 224), New Point(2, 318))
                e.Graphics.DrawLine(Pen7, New Point(98, 162), New Point(47, 227))
                e.Graphics.DrawLine(Pen7, New Point(47, 227), New Point(24, 322))
                e.Graphics.DrawLine(Pen7, New Point(100, 164), New Point(67, 227))
                e.Graphics.DrawLine(Pen7, New Point(67, 227), New Point(52, 322))
                e.Graphics.DrawLine(Pen7, New Point(105, 165), New Point(87, 227))
                e.Graphics.DrawLine(Pen7, New Point(87, 227), New Point(78, 321))
                e.Graphics.DrawLine(Pen7, New Point(107, 165), New Point(107, 321))
                e.Graphics.DrawLine(Pen7, New Point(109, 165), New Point(127, 227))
                e.Graphics.DrawLine(Pen7, New Point(127, 227), New Point(135, 321))
                e.Graphics.DrawLine(Pen7, New Point(114, 164), New Point(147, 227))
                e.Graphics.DrawLine(Pen7, New Point(147, 227), New Point(163, 322))
                e.Graphics.DrawLine(Pen7, New Point(117, 161), New Point(167, 227))
                e.Graphics.DrawLine(Pen7, New Point(167, 227), New Point(190, 322))
                e.Graphics.DrawLine(Pen7, New Point(119, 159), New Point(184, 227))
                e.Graphics.DrawLine(Pen7, New Point(184, 227), New Point(213, 319))

                ' The second group runs from the left edge area (y 324 to 378) and converges near
                ' (159..182, 502..511).
                e.Graphics.DrawLine(Pen7, New Point(2, 378), New Point(54, 454))
                e.Graphics.DrawLine(Pen7, New Point(54, 454), New Point(97, 484))
                e.Graphics.DrawLine(Pen7, New Point(97, 484), New Point(159, 510))
                e.Graphics.DrawLine(Pen7, New Point(24, 364), New Point(73, 445))
                e.Graphics.DrawLine(Pen7, New Point(73, 445), New Point(161, 508))
                e.Graphics.DrawLine(Pen7, New Point(50, 351), New Point(92, 434))
                e.Graphics.DrawLine(Pen7, New Point(92, 434), New Point(163, 506))
                e.Graphics.DrawLine(Pen7, New Point(81, 341), New Point(117, 425))
                e.Graphics.DrawLine(Pen7, New Point(117, 425), New Point(166, 504))
                e.Graphics.DrawLine(Pen7, New Point(116, 332), New Point(170, 503))
                e.Graphics.DrawLine(Pen7, New Point(148, 327), New Point(170, 426))
                e.Graphics.DrawLine(Pen7, New Point(170, 426), New Point(173, 502))
                e.Graphics.DrawLine(Pen7, New Point(179, 324), New Point(190, 421))
                e.Graphics.DrawLine(Pen7, New Point(190, 421), New Point(177, 502))
                e.Graphics.DrawLine(Pen7, New Point(208, 324), New Point(212, 422))
                e.Graphics.DrawLine(Pen7, New Point(212, 422), New Point(180, 502))
                e.Graphics.DrawLine(Pen7, New Point(243, 328), New Point(233, 427))
                e.Graphics.DrawLine(Pen7, New Point(233, 427), New Point(182, 504))

                ' The third group converges at ends near x 443 to 467 and y 473 to 491.
                e.Graphics.DrawLine(Pen7, New Point(254, 483), New Point(347, 511))
                e.Graphics.DrawLine(Pen7, New Point(355, 511), New Point(443, 491))
                e.Graphics.DrawLine(Pen7, New Point(262, 447), New Point(362, 488))
                e.Graphics.DrawLine(Pen7, New Point(362, 488), New Point(444, 489))
                e.Graphics.DrawLine(Pen7, New Point(274, 417), New Point(369, 468))
                e.Graphics.DrawLine(Pen7, New Point(369, 468), New Point(444, 487))
                e.Graphics.DrawLine(Pen7, New Point(290, 389), New Point(371, 443))
                e.Graphics.DrawLine(Pen7, New Point(371, 443), New Point(446, 482))
                e.Graphics.DrawLine(Pen7, New Point(306, 361), New Point(388, 421))
                e.Graphics.DrawLine(Pen7, New Point(388, 421), New Point(450, 478))
                e.Graphics.DrawLine(Pen7, New Point(327, 334), New Point(399, 400))
                e.Graphics.DrawLine(Pen7, New Point(399, 400), New Point(455, 476))
                e.Graphics.DrawLine(Pen7, New Point(355, 304), New Point(419, 376))
                e.Graphics.DrawLine(Pen7, New Point(419, 376), New Point(460, 473))
                e.Graphics.DrawLine(Pen7, New Point(381, 283), New Point(435, 355))
                e.Graphics.DrawLine(Pen7, New Point(435, 355), New Point(467, 473))

                Pen7.Dispose()
                brush7.Dispose()

            Case 2
                Dim brush7 As Brush = New SolidBrush(Color.FromArgb(c7.R, c7.G, c7.B))
                Dim pen7 As New Pen(brush7, 2)

                e.Graphics.DrawLine(pen7, New Point(100, 163), New Point(45, 220))
                e.Graphics.DrawLine(pen7, New Point(45, 220), New Point(28, 322))

                e.Graphics.DrawLine(pen7, New Point(103, 165), New Point(79, 220))
                e.Graphics.DrawLine(pen7, New Point(79, 220), New Point(73, 322))

                e.Graphics.DrawLine(pen7, New Point(107, 165), New Point(107, 322))

                e.Graphics.DrawLine(pen7, New Point(111, 165), New Point(135, 220))
                e.Graphics.DrawLine(pen7, New Point(135, 220), New Point(142, 322))
                e.Graphics.DrawLine(pen7, New Point(114, 163), New Point(169, 220))
                e.Graphics.DrawLine(pen7, New Point(169, 220), New Point(187, 322))

                e.Graphics.DrawLine(pen7, New Point(166, 503), New Point(72, 447))
                e.Graphics.DrawLine(pen7, New Point(72, 447), New Point(33, 359))
                e.Graphics.DrawLine(pen7, New Point(167, 502), New Point(109, 436))
                e.Graphics.DrawLine(pen7, New Point(109, 436), New Point(73, 343))
                e.Graphics.DrawLine(pen7, New Point(169, 502), New Point(116, 332))
                e.Graphics.DrawLine(pen7, New Point(171, 501), New Point(179, 417))
                e.Graphics.DrawLine(pen7, New Point(179, 417), New Point(163, 325))
                e.Graphics.DrawLine(pen7, New Point(173, 501), New Point(216, 419))
                e.Graphics.DrawLine(pen7, New Point(216, 419), New Point(213, 323))

                e.Graphics.DrawLine(pen7, New Point(446, 484), New Point(355, 491))
                e.Graphics.DrawLine(pen7, New Point(355, 491), New Point(258, 459))
                e.Graphics.DrawLine(pen7, New Point(448, 481), New Point(362, 459))
                e.Graphics.DrawLine(pen7, New Point(362, 459), New Point(274, 417))
                e.Graphics.DrawLine(pen7, New Point(451, 478), New Point(299, 373))
                e.Graphics.DrawLine(pen7, New Point(454, 476), New Point(411, 396))
                e.Graphics.DrawLine(pen7, New Point(411, 396), New Point(328, 332))
                e.Graphics.DrawLine(pen7, New Point(457, 474), New Point(436, 365))
                e.Graphics.DrawLine(pen7, New Point(436, 365), New Point(365, 294))

                pen7.Dispose()
                brush7.Dispose()

            Case 3

                Dim brush7 As Brush = New SolidBrush(Color.FromArgb(c7.R, c7.G, c7.B))
                Dim pen7 As New Pen(brush7, 2)

                e.Graphics.DrawLine(pen7, New Point(100, 163), New Point(45, 220))
                e.Graphics.DrawLine(pen7, New Point(45, 220), New Point(28, 322))

                e.Graphics.DrawLine(pen7, New Point(107, 165), New Point(107, 322))
                e.Graphics.DrawLine(pen7, New Point(114, 163), New Point(169, 220))
                e.Graphics.DrawLine(pen7, New Point(169, 220), New Point(187, 322))

                e.Graphics.DrawLine(pen7, New Point(166, 503), New Point(72, 447))
                e.Graphics.DrawLine(pen7, New Point(72, 447), New Point(33, 359))
                e.Graphics.DrawLine(pen7, New Point(169, 502), New Point(116, 332))
                e.Graphics.DrawLine(pen7, New Point(173, 501), New Point(216, 419))
                e.Graphics.DrawLine(pen7, New Point(216, 419), New Point(213, 323))

                e.Graphics.DrawLine(pen7, New Point(446, 484), New Point(355, 491))
                e.Graphics.DrawLine(pen7, New Point(355, 491), New Point(258, 459))
                e.Graphics.DrawLine(pen7, New Point(451, 478), New Point(299, 373))
                e.Graphics.DrawLine(pen7, New Point(457, 474), New Point(436, 365))
                e.Graphics.DrawLine(pen7, New Point(436, 365), New Point(365, 294))

                pen7.Dispose()
                brush7.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' All four texture resources load on every call, even when selTexture selects none. The chosen
    ''' one is faded by textureOpacity and stretched to 512x512.
    ''' </summary>
    Public Sub DrawTextures(e As PaintEventArgs)

        Dim texKnit As Image = My.Resources.TextureKnit
        Dim texMesh As Image = My.Resources.TextureMesh
        Dim texMotted As Image = My.Resources.TextureMotted
        Dim texGrain As Image = My.Resources.TextureGrain

        Select Case selTexture

            Case 1
                ' SetImgOpacity returns a new bitmap, and Using disposes that faded copy. The
                ' originals are disposed separately after the Select.
                Using texture As Image = SetImgOpacity(texKnit, textureOpacity)
                    e.Graphics.DrawImage(texture, 0, 0, 512, 512)
                End Using

            Case 2
                Using texture As Image = SetImgOpacity(texMesh, textureOpacity)
                    e.Graphics.DrawImage(texture, 0, 0, 512, 512)
                End Using

            Case 3
                Using texture As Image = SetImgOpacity(texMotted, textureOpacity)
                    e.Graphics.DrawImage(texture, 0, 0, 512, 512)
                End Using

            Case 4
                Using texture As Image = SetImgOpacity(texGrain, textureOpacity)
                    e.Graphics.DrawImage(texture, 0, 0, 512, 512)
                End Using

        End Select

        texKnit.Dispose()
        texMesh.Dispose()
        texMotted.Dispose()
        texGrain.Dispose()

    End Sub

    Public Sub DrawWatermark(e As PaintEventArgs)

        ' The relative name is resolved against the process's current working directory, not the
        ' executable's folder.
        If My.Computer.FileSystem.FileExists("bc.png") Then

            Dim imgWatermark As Bitmap = Image.FromFile("bc.png")
            ' The watermark is scaled into a 310x120 box whose right edge lands at 202 + 310 =
            ' 512, along the top of the canvas.
            e.Graphics.DrawImage(imgWatermark, 202, 1, 310, 120)
            ' Image.FromFile holds the file open until the image is disposed, so disposing it here
            ' releases bc.png after every paint.
            imgWatermark.Dispose()

        End If

        ' bc.png -- More or less hardcoded here

    End Sub

    Public Sub DrawShading(e As PaintEventArgs)

        If selShadingLight Then
            Dim BackGroundImgL As Image = My.Resources.Shading_Light
            Using shading As Image = SetImgOpacity(BackGroundImgL, imgOpacityLight)
                ' The shading is offset one pixel down, so it covers rows 1 to 512 and its last
                ' row falls outside a 512-pixel canvas.
                e.Graphics.DrawImage(shading, 0, 1, 512, 512)
            End Using
            BackGroundImgL.Dispose()
        End If

        If selShadingDark Then
            Dim BackGroundImgD As Image = My.Resources.Shading_Dark
            Using shading As Image = SetImgOpacity(BackGroundImgD, imgOpacityDark)
                e.Graphics.DrawImage(shading, 0, 1, 512, 512)
            End Using
            BackGroundImgD.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Draws the logo bitmaps held in curLogo1 to curLogo3 at logoLocation1 to logoLocation3. These
    ''' are drawn at the images' own size rather than stretched to 512x512 like the other layers.
    ''' </summary>
    Public Sub DrawLogoOrText(e As PaintEventArgs)

        If fromImage = True Then
            e.Graphics.DrawImage(curLogo1, logoLocation1)
        End If

        If fromFont = True Then
            If strLetter1 <> String.Empty Then
                e.Graphics.DrawImage(curLogo2, logoLocation2)
            End If

            ' The second text logo needs both a non-empty strLetter2 and UseText2. With And, both
            ' operands are evaluated, but both are plain field reads.
            If strLetter2 <> String.Empty And UseText2 = True Then
                e.Graphics.DrawImage(curLogo3, logoLocation3)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns a new bitmap the same size as imgPic, with every pixel's alpha scaled by imgOpac. A
    ''' new ColorMatrix starts as the identity, so setting Matrix33 changes only alpha, and an alpha
    ''' of 200 at 0.25 becomes 50. The caller owns the result and must dispose it. imgPic is left
    ''' undisposed, and 0 yields a fully transparent copy.
    ''' </summary>
    Public Function SetImgOpacity(ByVal imgPic As Image, ByVal imgOpac As Single) As Image

        Dim bmp As New Bitmap(imgPic.Width, imgPic.Height)
        Dim graphpic As Graphics = Graphics.FromImage(bmp)
        Dim colormatrix As New ColorMatrix()

        colormatrix.Matrix33 = imgOpac

        Dim imgAttribute As New ImageAttributes()

        ' ColorAdjustType.Bitmap applies the matrix only when bitmaps are drawn with these
        ' attributes, which is what the DrawImage below does.
        imgAttribute.SetColorMatrix(colormatrix, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)

        ' The source and target rectangles are the same size in pixels, so the copy is not
        ' rescaled, only faded.
        graphpic.DrawImage(imgPic, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, imgPic.Width, imgPic.Height, GraphicsUnit.Pixel, imgAttribute)
        graphpic.Dispose()
        imgAttribute.Dispose()

        Return bmp

    End Function

End Module
