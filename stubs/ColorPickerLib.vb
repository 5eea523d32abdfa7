' Stand-in for the ColorPickerLib library (its gEyeDropper control), with only the members Form1 uses.
' Press the left button on it, drag anywhere on the screen and release: it reads the screen pixel
' under the pointer, sets SelectedColor and raises SelectedColorChanged. The zoom settings only keep
' their values.

Namespace ColorPickerLib

    Public Class gEyeDropper
        Inherits Control

        Public Enum eZoomLevel
            Times5
        End Enum

        Public Enum eZoomWindowType
            windowType_8
        End Enum

        Public Event SelectedColorChanged(sender As Object, color As Color)

        Public Property BorderColor As Color
        Public Property ButtonColor As Color
        Public Property ShowSelectedSwatch As Boolean
        Public Property ZoomLevel As eZoomLevel
        Public Property ZoomWindowType As eZoomWindowType

        Private mSelectedColor As Color
        Public Property SelectedColor As Color
            Get
                Return mSelectedColor
            End Get
            Set(value As Color)
                mSelectedColor = value
                Invalidate()
            End Set
        End Property

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        ''' <summary>A button in ButtonColor framed in BorderColor, with the SelectedColor swatch inside.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using button As New SolidBrush(ButtonColor), frame As New Pen(BorderColor), swatch As New SolidBrush(SelectedColor)
                e.Graphics.FillRectangle(button, 0, 0, Width - 1, Height - 1)
                e.Graphics.DrawRectangle(frame, 0, 0, Width - 1, Height - 1)
                If ShowSelectedSwatch Then e.Graphics.FillRectangle(swatch, 5, 5, Width - 10, Height - 10)
            End Using
        End Sub

        ''' <summary>The press on the control captures the mouse, so the release arrives here wherever it is.</summary>
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If e.Button <> MouseButtons.Left Then Return
            Using pixel As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(pixel)
                g.CopyFromScreen(MousePosition, Point.Empty, pixel.Size)
                SelectedColor = pixel.GetPixel(0, 0)
            End Using
            RaiseEvent SelectedColorChanged(Me, SelectedColor)
        End Sub

    End Class

End Namespace
