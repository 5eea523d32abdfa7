Imports AutoUpdaterDotNET
Imports CustomFontDialog
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class Form1

    Dim fontDialog As New CustomFontDialog.FontDialog
    Dim FormIsLoaded As Boolean = False 'used to tell whether the form has been loaded to reduce errors
    ''' <summary>
    ''' As a Byte, selColor can only hold 0 to 255.
    ''' </summary>
    Dim selColor As Byte = 1            'holds the value of the select color menu item
    Dim LetterSpacePercentage As Integer = 100
    Dim DoNotLoad As Boolean = True, DroppedDown As Boolean = False
    Dim nudgeButton As String
    Dim overpic1 As Boolean = False, overpic2 As Boolean = False, overpic3 As Boolean = False, Dragging1 As Boolean = False, Dragging2 As Boolean = False, Dragging3 As Boolean = False
    ''' <summary>
    ''' In VB one As clause covers the whole list, so all six offsets are Integer.
    ''' </summary>
    Dim OffsetX1, OffsetY1, OffsetX2, OffsetY2, OffsetX3, OffsetY3 As Integer

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
