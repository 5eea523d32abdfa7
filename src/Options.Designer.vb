<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Options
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Options))
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.btnSelTemplatesLocation = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtTemplatesLocation = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblTemplatesLocation = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.gbUpdates = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.btnCheckNow = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkAutoUpdates = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkConfirmExit = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.btnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnSelSaveLocation = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtSaveLocation = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.lblSaveLocation = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.gbUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbUpdates.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbUpdates.Panel.SuspendLayout()
        Me.gbUpdates.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.btnSelTemplatesLocation)
        Me.KryptonPanel1.Controls.Add(Me.txtTemplatesLocation)
        Me.KryptonPanel1.Controls.Add(Me.lblTemplatesLocation)
        Me.KryptonPanel1.Controls.Add(Me.gbUpdates)
        Me.KryptonPanel1.Controls.Add(Me.chkConfirmExit)
        Me.KryptonPanel1.Controls.Add(Me.btnOK)
        Me.KryptonPanel1.Controls.Add(Me.btnCancel)
        Me.KryptonPanel1.Controls.Add(Me.btnSelSaveLocation)
        Me.KryptonPanel1.Controls.Add(Me.txtSaveLocation)
        Me.KryptonPanel1.Controls.Add(Me.lblSaveLocation)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(490, 209)
        Me.KryptonPanel1.TabIndex = 0
        '
        'btnSelTemplatesLocation
        '
        Me.btnSelTemplatesLocation.Location = New System.Drawing.Point(454, 85)
        Me.btnSelTemplatesLocation.Name = "btnSelTemplatesLocation"
        Me.btnSelTemplatesLocation.Size = New System.Drawing.Size(25, 25)
        Me.btnSelTemplatesLocation.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnSelTemplatesLocation, "Browse")
        Me.btnSelTemplatesLocation.Values.Text = "..."
        '
        'txtTemplatesLocation
        '
        Me.txtTemplatesLocation.Location = New System.Drawing.Point(12, 87)
        Me.txtTemplatesLocation.Name = "txtTemplatesLocation"
        Me.txtTemplatesLocation.Size = New System.Drawing.Size(436, 20)
        Me.txtTemplatesLocation.TabIndex = 8
        '
        'lblTemplatesLocation
        '
        Me.lblTemplatesLocation.Location = New System.Drawing.Point(12, 65)
        Me.lblTemplatesLocation.Name = "lblTemplatesLocation"
        Me.lblTemplatesLocation.Size = New System.Drawing.Size(119, 20)
        Me.lblTemplatesLocation.TabIndex = 7
        Me.lblTemplatesLocation.Values.Text = "Templates Location:"
        '
        'gbUpdates
        '
        Me.gbUpdates.Location = New System.Drawing.Point(12, 115)
        Me.gbUpdates.Name = "gbUpdates"
        '
        'gbUpdates.Panel
        '
        Me.gbUpdates.Panel.Controls.Add(Me.btnCheckNow)
        Me.gbUpdates.Panel.Controls.Add(Me.chkAutoUpdates)
        Me.gbUpdates.Size = New System.Drawing.Size(150, 86)
        Me.gbUpdates.TabIndex = 6
        Me.gbUpdates.Text = "Updates"
        Me.gbUpdates.Values.Heading = "Updates"
        '
        'btnCheckNow
        '
        Me.btnCheckNow.Location = New System.Drawing.Point(8, 28)
        Me.btnCheckNow.Name = "btnCheckNow"
        Me.btnCheckNow.Size = New System.Drawing.Size(131, 25)
        Me.btnCheckNow.TabIndex = 7
        Me.btnCheckNow.Values.Text = "Check Now"
        '
        'chkAutoUpdates
        '
        Me.chkAutoUpdates.Checked = True
        Me.chkAutoUpdates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoUpdates.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkAutoUpdates.Location = New System.Drawing.Point(8, 3)
        Me.chkAutoUpdates.Name = "chkAutoUpdates"
        Me.chkAutoUpdates.Size = New System.Drawing.Size(128, 20)
        Me.chkAutoUpdates.TabIndex = 6
        Me.chkAutoUpdates.Text = "Automatic Updates"
        Me.chkAutoUpdates.Values.Text = "Automatic Updates"
        '
        'chkConfirmExit
        '
        Me.chkConfirmExit.Checked = True
        Me.chkConfirmExit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirmExit.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkConfirmExit.Location = New System.Drawing.Point(181, 124)
        Me.chkConfirmExit.Name = "chkConfirmExit"
        Me.chkConfirmExit.Size = New System.Drawing.Size(90, 20)
        Me.chkConfirmExit.TabIndex = 5
        Me.chkConfirmExit.Text = "Confirm Exit"
        Me.chkConfirmExit.Values.Text = "Confirm Exit"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(291, 176)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 25)
        Me.btnOK.StateCommon.Back.Image = CType(resources.GetObject("btnOK.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnOK.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnOK.TabIndex = 4
        Me.btnOK.Values.Text = "&OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(389, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(90, 25)
        Me.btnCancel.StateCommon.Back.Image = CType(resources.GetObject("btnCancel.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnCancel.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Values.Text = "&Cancel"
        '
        'btnSelSaveLocation
        '
        Me.btnSelSaveLocation.Location = New System.Drawing.Point(454, 35)
        Me.btnSelSaveLocation.Name = "btnSelSaveLocation"
        Me.btnSelSaveLocation.Size = New System.Drawing.Size(25, 25)
        Me.btnSelSaveLocation.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnSelSaveLocation, "Browse")
        Me.btnSelSaveLocation.Values.Text = "..."
        '
        'txtSaveLocation
        '
        Me.txtSaveLocation.Location = New System.Drawing.Point(12, 37)
        Me.txtSaveLocation.Name = "txtSaveLocation"
        Me.txtSaveLocation.Size = New System.Drawing.Size(436, 20)
        Me.txtSaveLocation.TabIndex = 1
        '
        'lblSaveLocation
        '
        Me.lblSaveLocation.Location = New System.Drawing.Point(12, 15)
        Me.lblSaveLocation.Name = "lblSaveLocation"
        Me.lblSaveLocation.Size = New System.Drawing.Size(130, 20)
        Me.lblSaveLocation.TabIndex = 0
        Me.lblSaveLocation.Values.Text = "Ballcap Save Location:"
        '
        'Options
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 209)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Options"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.gbUpdates.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUpdates.Panel.ResumeLayout(False)
        Me.gbUpdates.Panel.PerformLayout()
        CType(Me.gbUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbUpdates.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KryptonPanel1 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents btnSelSaveLocation As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtSaveLocation As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblSaveLocation As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents btnOK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents btnCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkConfirmExit As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents gbUpdates As ComponentFactory.Krypton.Toolkit.KryptonGroupBox
    Friend WithEvents btnCheckNow As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkAutoUpdates As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnSelTemplatesLocation As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents txtTemplatesLocation As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblTemplatesLocation As ComponentFactory.Krypton.Toolkit.KryptonLabel
End Class
