Partial Public Class Form1

    Dim fontDialog As New CustomFontDialog.FontDialog
    Dim FormIsLoaded As Boolean = False 'used to tell whether the form has been loaded to reduce errors
    ''' <summary>
    ''' As a Byte, selColor can only hold 0 to 255.
    ''' </summary>
    Dim selColor As Byte = 1            'holds the value of the select color menu item
    Dim LetterSpacePercentage As Integer = 100
    Dim DoNotLoad As Boolean = True
    Dim nudgeButton As String
    Dim overpic1 As Boolean = False, overpic2 As Boolean = False, overpic3 As Boolean = False, Dragging1 As Boolean = False, Dragging2 As Boolean = False, Dragging3 As Boolean = False
    ''' <summary>
    ''' In VB one As clause covers the whole list, so all six offsets are Integer.
    ''' </summary>
    Dim OffsetX1, OffsetY1, OffsetX2, OffsetY2, OffsetX3, OffsetY3 As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Puts every control and design value back to what a fresh start shows once the window is up:
    ''' the designer's values and the first values of ModBallcap and ResizeModule, then what
    ''' Form1_Load and Form1_Shown set. It repaints once at the end unless DoNotLoad is set.
    ''' </summary>
    Friend Sub ResetAllControls()
        Dim keepDoNotLoad As Boolean = DoNotLoad
        ' Font off first, so the text handlers wait while the text values go back; Image on, as
        ' the designer has it.
        chkFromFont.Checked = False
        chkFromImage.Checked = True
        DoNotLoad = True

        c1 = Color.FromArgb(21, 53, 133)
        c2 = Color.FromArgb(213, 0, 50)
        c3 = Color.FromArgb(49, 49, 49)
        c4 = Color.FromArgb(213, 0, 50)
        c5 = Color.FromArgb(213, 0, 50)
        c6 = Color.FromArgb(0, 0, 0)
        c7 = Color.FromArgb(255, 255, 255)
        c8 = Color.FromArgb(255, 255, 255)
        c9 = Color.FromArgb(213, 0, 50)
        c10 = Color.FromArgb(255, 255, 255)
        c11 = Color.FromArgb(255, 255, 255)
        c12 = Color.FromArgb(0, 0, 0)
        selFontSize = 120
        selFontStyle = FontStyle.Regular
        selFont = New Font("Arial Black", selFontSize, selFontStyle)
        FontOutlineSize1 = 0
        FontOutlineSize2 = 0
        selTextAngle1 = 0
        selTextAngle2 = 0
        UseText2 = True
        layerCount = 0
        ImportedLayer = Nothing
        ' No item sized or placed yet: scaleImage sizes and places each one anew.
        logoLocation1 = Rectangle.Empty
        logoLocation2 = Rectangle.Empty
        logoLocation3 = Rectangle.Empty
        newWidth1 = 0 : newHeight1 = 0
        newWidth2 = 0 : newHeight2 = 0
        newWidth3 = 0 : newHeight3 = 0

        ' The designer's values; the handlers set the values behind them.
        txtTeamName.Text = "Enter Team Name"
        txtLetter1.Text = "B"
        txtLetter2.Text = "C"
        nudOutlineSize1.Value = 0
        nudOutlineSize2.Value = 0
        nudTextAngle1.Value = 0
        nudTextAngle2.Value = 0
        chkUseText2.Checked = True
        chkLockText.Checked = True
        cboPinstripes.Text = "None"
        cboBillElements.Text = "None"
        Header1_Click(Header1, EventArgs.Empty)
        chkBiColor.Checked = False
        chkEyelets.Checked = False
        chkLight.Checked = True
        chkDark.Checked = True
        tbLight.Value = 25
        tbDark.Value = 20
        cboTextures.Text = "None"
        tbTextures.Value = 25
        chkUseExtraLayer.Checked = False
        txtExtraLayers.Text = "0"

        ' As Form1_Load
        originalLogo1 = My.Resources.ballcap_creator
        pbLogo.Image = originalLogo1
        txtSelectedFont.Text = selFont.Name
        strLetter1 = txtLetter1.Text
        strLetter2 = txtLetter2.Text
        scaleImage(originalLogo1, 1)
        Slider1.Value = Math.Max(logoLocation1.Width, logoLocation1.Height)

        ' As Form1_Shown
        chkFromImage.Checked = False
        chkFromFont.Checked = True
        chkEyelets.Checked = True
        KryptonContextMenuRadioButton1.Checked = True

        DoNotLoad = keepDoNotLoad
        If Not DoNotLoad Then pbBallcap.Invalidate()
    End Sub
End Class
