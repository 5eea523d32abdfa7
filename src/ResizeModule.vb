Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Module ResizeModule
    Public originalLogo1 As Bitmap, curLogo1 As Bitmap
    Public newX1 As Integer, newY1 As Integer, bmpW1 As Integer, bmpH1 As Integer, logoLocation1 As Rectangle
    Public newWidth1 As Integer, newHeight1 As Integer

    Public originalLogo2 As Bitmap, curLogo2 As Bitmap
    Public newX2 As Integer, newY2 As Integer, bmpW2 As Integer, bmpH2 As Integer, logoLocation2 As Rectangle
    Public newWidth2 As Integer, newHeight2 As Integer

    Public originalLogo3 As Bitmap, curLogo3 As Bitmap
    Public newX3 As Integer, newY3 As Integer, bmpW3 As Integer, bmpH3 As Integer, logoLocation3 As Rectangle
    Public newWidth3 As Integer, newHeight3 As Integer

    Public Function RotateImage(ByVal b As Bitmap, _
         ByVal angle As Single) As Bitmap

        'Graphics object for the new memory bitmap
        Dim graphC As System.Drawing.Graphics
        Dim imgTemp As Bitmap, imgDial As Bitmap

        'Measure the original image unrotated and rotated by angle.
        Dim r As Rectangle = BoundingBox(b.Size, 0)
        ' The canvas holds the logo both unrotated and turned by angle, so no corner is cut off. For
        ' a 100x50 logo at 45 degrees the box is 106x106, so the canvas becomes 106x106.
        Dim r2 As Rectangle = BoundingBox(b.Size, angle)

        Dim newW As Single = Math.Max(r.Width, r2.Width)
        Dim newH As Single = Math.Max(r.Height, r2.Height)
        Dim rtang As New Rectangle(0, 0, CInt(newW), CInt(newH))

        'Get the bounding rectangle that will define the new, rotated bitmap.  Determine
        'the size based on the size of the original graphic
        rtang = SquareRectangle(rtang)
        ' The logo is padded onto the square first so that the centre used for the rotation below
        ' is also the logo's centre.
        imgTemp = CenterBitmap(b, rtang)

        'Create a new Bitmap (memory bitmap), passing in the width and height of the square rectangle
        imgDial = New Bitmap(rtang.Width, rtang.Height)

        'Next, create "GraphicC" from the memory bitmap
        graphC = Graphics.FromImage(imgDial)

        'Change the newBitmap.
        'The default rotation will occur about the upper-left hand corner.  We must specify
        'the graphicC object to rotate about the center.  To do this, a translation is
        'first performed so that the center point becomes the origin ...

        graphC.TranslateTransform(imgTemp.Width / 2, imgTemp.Height / 2)

        'Then use the rotation method of the Graphics object...
        graphC.RotateTransform(angle)

        'Finally, to move the origin back to the upper left hand corner, a reverse translation is
        'applied to the graphicC object...
        graphC.TranslateTransform(imgTemp.Width / -2, imgTemp.Height / -2)

        'Finally, we can draw the centered image to our new bitmap
        graphC.DrawImage(imgTemp, New Point(0, 0))

        'The following two statements just clean up the application resources that we've used.
        graphC.Dispose()
        ' b is not disposed here. The caller owns both b and the returned bitmap.
        imgTemp.Dispose()

        Return imgDial

    End Function

    ''' <summary>
    ''' Returns a square at the origin whose side is the larger of the width and height.
    ''' </summary>
    Private Function SquareRectangle(ByVal Newr As Rectangle) As Rectangle

        Dim w As Integer

        w = Newr.Size.Height

        If Newr.Size.Width > w Then
            w = Newr.Size.Width
        End If

        Return New Rectangle(0, 0, w, w)

    End Function

    Private Function CenterBitmap(ByVal OrignalImage As Bitmap, _
                               ByVal SqsR As Rectangle) As Bitmap

        Dim NewB As New Bitmap(SqsR.Size.Width, SqsR.Size.Height)

        Dim xd As Integer
        Dim yd As Integer

        ' xd and yd are the total slack, and half of each goes on either side.
        xd = SqsR.Size.Width - OrignalImage.Size.Width
        yd = SqsR.Size.Height - OrignalImage.Size.Height

        Dim gd As Graphics
        gd = Graphics.FromImage(NewB)

        Dim r As Rectangle

        ' CInt rounds halves to even. For a 100x50 logo on 111x111, xd=11 gives an offset of 6 and
        ' yd=61 gives an offset of 30.
        r = New Rectangle(CInt(xd / 2#), CInt(yd / 2#), OrignalImage.Size.Width, OrignalImage.Size.Height)
        gd.PageUnit = GraphicsUnit.Pixel
        gd.DrawImage(OrignalImage, r)
        gd.Dispose()

        Return NewB

    End Function

    ' This function takes a size and an angle of rotation
    ' and returns a Rectangle that will fit the rotated
    ' Height and Width.
    Private Function BoundingBox(ByRef Dimentions As Size, ByVal Degrees As Single) As Rectangle

        ' Radians conversion factor
        Dim radians As Single = Degrees * Math.PI / 180.0

        ' Local vars for only doing the math one time.
        Dim hsa As Single
        ' The box width works out to w*|cos|+h*|sin| and the height to w*|sin|+h*|cos|. Dimentions
        ' is only read.
        Dim wca As Single
        Dim wsa As Single
        Dim hca As Single
        Dim ca As Single

        ' Half the width and half the height.
        Dim hw As Single
        Dim hh As Single

        ' Calculate half the width and the height.
        hw = Dimentions.Width / 2
        hh = Dimentions.Height / 2

        ' Calculate sin and cos of the angle
        Dim sa As Single = Math.Sin(radians)
        ca = Math.Cos(radians)

        ' We will end up doing these calculations
        ' several times each below, find them once here.
        wsa = hw * sa
        wca = hw * ca
        hsa = hh * sa
        hca = hh * ca

        ' Corner points
        Dim dr As Single
        Dim dl As Single
        Dim ur As Single
        Dim ul As Single

        dr = wsa + hca
        dl = wsa + -hca
        ur = wca + hsa
        ul = wca + -hsa

        Dim t As Single
        Dim b As Single
        Dim l As Single
        Dim r As Single

        Dim dt As Single = -wsa + hca
        Dim db As Single = -wsa + -hca
        Dim ut As Single = -wca + hsa
        Dim ub As Single = -wca + -hsa

        l = Math.Min(Math.Min(ut, ur), Math.Min(ul, ub))
        r = Math.Max(Math.Max(ut, ur), Math.Max(ul, ub))
        t = Math.Min(Math.Min(dr, dt), Math.Min(db, dl))
        b = Math.Max(Math.Max(dr, dt), Math.Max(db, dl))

        ' X and Y stay 0, and each side is rounded by CInt. For 100x50 at 0 degrees the box is
        ' 100x50.
        Return New Rectangle With {.Height = CInt(b - t), .Width = CInt(r - l)}

    End Function

    ''' <summary>
    '''     Trims a image (png transparency is taken in consideration).
    ''' </summary>
    ''' <param name="source">Bitmap source to trim.</param>
    ''' <returns>The bimap trimmed, null if nothing found.</returns>
    Public Function TrimBitmap(source As Bitmap) As Bitmap
        Dim imageData As BitmapData = Nothing
        Dim bounds As New Rectangle()
        Dim trimmed As Bitmap

        Try
            ' Locking as Format32bppArgb makes every pixel 4 bytes with alpha at offset 3,
            ' whatever b's own format is.
            imageData = source.LockBits(New Rectangle(0, 0, source.Width, source.Height), ImageLockMode.[ReadOnly], PixelFormat.Format32bppArgb)
            ' Rows can be padded, so the buffer spans Stride bytes per row and pixels are
            ' addressed by Stride, not by 4*Width.
            Dim imageBytes As Byte() = New Byte(imageData.Height * imageData.Stride - 1) {}

            Marshal.Copy(imageData.Scan0, imageBytes, 0, imageBytes.Length)

            Dim x_min As Integer = Integer.MaxValue
            Dim x_max As Integer = Integer.MinValue
            Dim y_min As Integer = Integer.MaxValue
            Dim y_max As Integer = Integer.MinValue
            Dim found As Boolean = False

            ' The left edge is the first column holding any pixel with nonzero alpha, and columns
            ' are scanned left to right.
            For x As Integer = 0 To imageData.Width - 1
                Dim found_x As Boolean = False

                For y As Integer = 0 To imageData.Height - 1
                    'Alpha.
                    Dim pos As Byte = imageBytes(y * imageData.Stride + 4 * x + 3)

                    If pos <> 0 Then
                        x_min = x
                        ' Set it to true since it make no point of scanning more X since I know for sure that this particular row is not completely transparent.
                        found_x = True
                        found = True
                        Exit For
                    End If
                Next
                ' Stop searching the next X.
                If found_x Then
                    Exit For
                End If
            Next

            ' If every pixel has alpha 0, the result is Nothing. The Finally block still unlocks
            ' source.
            If Not found Then
                Return Nothing
            End If

            ' Make the assumption that the Xmin was already found.
            For y As Integer = 0 To imageData.Height - 1
                Dim found_y As Boolean = False

                For x As Integer = x_min To imageData.Width - 1
                    'Alpha.
                    Dim pos As Byte = imageBytes(y * imageData.Stride + 4 * x + 3)

                    If pos <> 0 Then
                        y_min = y
                        found_y = True
                        Exit For
                    End If
                Next
                ' Stop searching the next Y.
                If found_y Then
                    Exit For
                End If
            Next

            ' Instead of scanning the height for every X I can start at Y that was already confirmed leaving white spaces on the Top side.
            For x As Integer = imageData.Width - 1 To x_min Step -1
                Dim found_x As Boolean = False

                For y As Integer = y_min To imageData.Height - 1
                    'Alpha.
                    Dim pos As Byte = imageBytes(y * imageData.Stride + 4 * x + 3)

                    If pos <> 0 Then
                        x_max = x
                        found_x = True
                        Exit For
                    End If
                Next
                ' Stop searching the next X.
                If found_x Then
                    Exit For
                End If
            Next

            ' The bottom edge only checks columns x_min to x_max, which are the only columns that
            ' can hold visible pixels.
            For y As Integer = imageData.Height - 1 To y_min Step -1
                Dim found_y As Boolean = False

                For x As Integer = x_min To x_max
                    'Alpha.
                    Dim pos As Byte = imageBytes(y * imageData.Stride + 4 * x + 3)

                    If pos <> 0 Then
                        y_max = y
                        found_y = True
                        Exit For
                    End If
                Next
                ' Stop searching the next Y.
                If found_y Then
                    Exit For
                End If
            Next

            ' The width is x_max-x_min+1, and the same rule applies to the height. A single
            ' visible pixel at (5,5) gives bounds at (5,5) with size 1x1.
            bounds = Rectangle.FromLTRB(x_min, y_min, x_max + 1, y_max + 1)
        Finally
            If imageData IsNot Nothing Then
                source.UnlockBits(imageData)
            End If
        End Try

        ' The copy has the same size as bounds and is drawn at the origin.
        trimmed = New Bitmap(bounds.Width, bounds.Height)

        Dim croppedImage As New Rectangle(0, 0, bounds.Width, bounds.Height)

        Using graph As Graphics = Graphics.FromImage(trimmed)
            graph.DrawImage(source, croppedImage, bounds, GraphicsUnit.Pixel)
        End Using

        Return trimmed
    End Function

    ''' <summary>
    ''' Sizes item n (1 the logo, 2 the first text, 3 the second) from bmp. When angle is not 0 the
    ''' bitmap is first turned with RotateImage. It is then fitted into the box newWidthN x
    ''' newHeightN keeping its proportions, so its larger side fills the box: 300x100 in a box of
    ''' 120 becomes 120x40. A box of 0 (not sized yet, or the text was cleared) starts from the base
    ''' size bmpWN x bmpHN, 100 x 100. The result is curLogoN, and logoLocationN takes its size and
    ''' keeps its place.
    ''' </summary>
    Public Sub scaleImage(ByVal bmp As Bitmap, ByVal n As Integer, Optional ByVal angle As Single = 0)

        If angle <> 0 Then
            bmp = RotateImage(bmp, angle)
        End If

        ' The first placement is on the cap's front, about the front panels' seam at x = 107, y =
        ' 240: the logo centred on it, the first text just left of it, the second just right.
        Select Case n
            Case 1
                curLogo1 = FitImage(bmp, newWidth1, newHeight1, bmpW1, bmpH1, logoLocation1, 0.5)
            Case 2
                curLogo2 = FitImage(bmp, newWidth2, newHeight2, bmpW2, bmpH2, logoLocation2, 1)
            Case 3
                curLogo3 = FitImage(bmp, newWidth3, newHeight3, bmpW3, bmpH3, logoLocation3, 0)
        End Select

    End Sub

    ''' <summary>
    ''' scaleImage's work for one item. leftOfSeam is the part of the item's width that goes left
    ''' of x = 107 the first time the item is placed (while its location is empty).
    ''' </summary>
    Private Function FitImage(ByVal bmp As Bitmap, ByRef newWidth As Integer, ByRef newHeight As Integer, _
                              ByRef bmpW As Integer, ByRef bmpH As Integer, ByRef location As Rectangle, _
                              ByVal leftOfSeam As Single) As Bitmap

        bmpW = 100
        bmpH = 100
        If newWidth = 0 Or newHeight = 0 Then
            newWidth = bmpW
            newHeight = bmpH
        End If

        Dim scale As Single = Math.Min(newWidth / bmp.Width, newHeight / bmp.Height)
        Dim fitted As New Bitmap(CInt(bmp.Width * scale), CInt(bmp.Height * scale))

        Using graph As Graphics = Graphics.FromImage(fitted)
            graph.InterpolationMode = InterpolationMode.HighQualityBicubic
            graph.DrawImage(bmp, 0, 0, fitted.Width, fitted.Height)
        End Using

        If location.IsEmpty Then
            location.Location = New Point(107 - CInt(fitted.Width * leftOfSeam), 240 - fitted.Height \ 2)
        End If
        location.Size = fitted.Size

        Return fitted

    End Function

End Module

Public Enum PathAlign
    Left
    Center
    Right
End Enum
