<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents KryptonManager1 As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents KryptonPalette1 As ComponentFactory.Krypton.Toolkit.KryptonPalette
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents pbBallcap As PictureBox
    Friend WithEvents btnSave As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents GEyeDropper1 As ColorPickerLib.gEyeDropper
    Friend WithEvents pbLogo As PictureBox
    Friend WithEvents btnFont As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtLetter1 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents gbLogo As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents txtTeamName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents btnExit As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents gbFont As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents btnSelectFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents gbShading As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents txtNewTeamName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonColorButton1 As ComponentFactory.Krypton.Toolkit.KryptonColorButton
    Friend WithEvents txtSelectedFont As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents gbOther As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonGroupBox1 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents chkBiColor As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkDark As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkLight As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents lblFontOutline As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents cboPinstripes As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents dbSelectColorItem As ComponentFactory.Krypton.Toolkit.KryptonDropButton
    Friend WithEvents KryptonContextMenu1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenu
    Friend WithEvents KryptonContextMenuHeading1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuHeading
    Friend WithEvents KryptonContextMenuSeparator1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuSeparator
    Friend WithEvents KryptonContextMenuRadioButton1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton2 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton3 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton4 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton5 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton6 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton7 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton8 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonGroupBox2 As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents tbLight As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents tbDark As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents txtOpacityPercentDark As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents txtOpacityPercentLight As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents tbTextures As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents cboTextures As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents txtOpacityPercentTextures As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkEyelets As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonContextMenuRadioButton9 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuItems1 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems
    Friend WithEvents Slider1 As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents nudOutlineSize1 As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents nudOutlineSize2 As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonContextMenuRadioButton10 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents btnSaveTemplate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnOpenTemplate As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents txtLetter2 As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkLockText As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkUseText2 As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents gbExtraLayer As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents btnImportLayer As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkUseExtraLayer As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents KryptonContextMenuRadioButton11 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents KryptonContextMenuRadioButton12 As ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton
    Friend WithEvents PanelPinstripes As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents Header2 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeader2 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel4 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cboBillElements As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents Header1 As ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup
    Friend WithEvents ButtonSpecHeader1 As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents KryptonPanel3 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents btnNudgeRight As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnNudgeLeft As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnNudgeDown As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnNudgeUp As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents Timer1 As Timer
    Friend WithEvents KryptonTaskDialog As ComponentFactory.Krypton.Toolkit.KryptonTaskDialog
    Friend WithEvents txtExtraLayers As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents chkFromImage As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkFromFont As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents gbNudge As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents rdoNudgeText1 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents rdoNudgeImage As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents Slider3 As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents Slider2 As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents rdoNudgeText2 As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
    Friend WithEvents btnResetAllControls As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents nudTextAngle2 As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents lblTextAngle2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents nudTextAngle1 As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents lblTextAngle1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
