Partial Public Class Form1
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.KryptonManager1 = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.KryptonPalette1 = New ComponentFactory.Krypton.Toolkit.KryptonPalette(Me.components)
        Me.KryptonPanel1 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.btnResetAllControls = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.gbExtraLayer = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.txtExtraLayers = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.btnImportLayer = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.chkUseExtraLayer = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.Slider3 = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.Slider2 = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.gbOther = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.chkEyelets = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkBiColor = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.PanelPinstripes = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.Header2 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.ButtonSpecHeader2 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.KryptonPanel4 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cboBillElements = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.Header1 = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.ButtonSpecHeader1 = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.KryptonPanel3 = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.cboPinstripes = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnOpenTemplate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnSaveTemplate = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.Slider1 = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.KryptonGroupBox2 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.txtOpacityPercentTextures = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.tbTextures = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.cboTextures = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KryptonGroupBox1 = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.dbSelectColorItem = New ComponentFactory.Krypton.Toolkit.KryptonDropButton()
        Me.KryptonContextMenu1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenu()
        Me.KryptonContextMenuHeading1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuHeading()
        Me.KryptonContextMenuSeparator1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuSeparator()
        Me.KryptonContextMenuRadioButton1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton2 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton3 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton4 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton5 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton6 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton10 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton7 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton8 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton9 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton11 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.KryptonContextMenuRadioButton12 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuRadioButton()
        Me.GEyeDropper1 = New ColorPickerLib.gEyeDropper()
        Me.KryptonColorButton1 = New ComponentFactory.Krypton.Toolkit.KryptonColorButton()
        Me.txtNewTeamName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.gbShading = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.txtOpacityPercentDark = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.txtOpacityPercentLight = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.tbDark = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.tbLight = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.chkDark = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkLight = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.gbFont = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.nudTextAngle2 = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.lblTextAngle2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.nudTextAngle1 = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.lblTextAngle1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.chkUseText2 = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkLockText = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtLetter2 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.nudOutlineSize2 = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.nudOutlineSize1 = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.lblFontOutline = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.txtSelectedFont = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.btnFont = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.txtLetter1 = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.btnSelectFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnExit = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.gbLogo = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.chkFromImage = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkFromFont = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.txtTeamName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.btnSave = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.pbBallcap = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbNudge = New ComponentFactory.Krypton.Toolkit.KryptonGroupBox()
        Me.rdoNudgeText2 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdoNudgeText1 = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.rdoNudgeImage = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
        Me.btnNudgeDown = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnNudgeUp = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnNudgeRight = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.btnNudgeLeft = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.KryptonContextMenuItems1 = New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItems()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.KryptonTaskDialog = New ComponentFactory.Krypton.Toolkit.KryptonTaskDialog()
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel1.SuspendLayout()
        CType(Me.gbExtraLayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbExtraLayer.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbExtraLayer.Panel.SuspendLayout()
        Me.gbExtraLayer.SuspendLayout()
        CType(Me.gbOther, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbOther.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOther.Panel.SuspendLayout()
        Me.gbOther.SuspendLayout()
        CType(Me.PanelPinstripes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPinstripes.SuspendLayout()
        CType(Me.Header2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Header2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Header2.Panel.SuspendLayout()
        Me.Header2.SuspendLayout()
        CType(Me.KryptonPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel4.SuspendLayout()
        CType(Me.cboBillElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Header1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Header1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Header1.Panel.SuspendLayout()
        Me.Header1.SuspendLayout()
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonPanel3.SuspendLayout()
        CType(Me.cboPinstripes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox2.Panel.SuspendLayout()
        Me.KryptonGroupBox2.SuspendLayout()
        CType(Me.cboTextures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KryptonGroupBox1.Panel.SuspendLayout()
        Me.KryptonGroupBox1.SuspendLayout()
        CType(Me.gbShading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbShading.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbShading.Panel.SuspendLayout()
        Me.gbShading.SuspendLayout()
        CType(Me.gbFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbFont.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFont.Panel.SuspendLayout()
        Me.gbFont.SuspendLayout()
        CType(Me.gbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbLogo.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLogo.Panel.SuspendLayout()
        Me.gbLogo.SuspendLayout()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBallcap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.gbNudge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbNudge.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNudge.Panel.SuspendLayout()
        Me.gbNudge.SuspendLayout()
        Me.SuspendLayout()
        '
        'KryptonManager1
        '
        Me.KryptonManager1.GlobalPalette = Me.KryptonPalette1
        Me.KryptonManager1.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Custom
        '
        'KryptonPalette1
        '
        Me.KryptonPalette1.BasePaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.SparkleBlue
        Me.KryptonPalette1.ButtonStyles.ButtonCustom1.StateCommon.Back.ColorStyle = ComponentFactory.Krypton.Toolkit.PaletteColorStyle.Switch25
        '
        'KryptonPanel1
        '
        Me.KryptonPanel1.Controls.Add(Me.btnResetAllControls)
        Me.KryptonPanel1.Controls.Add(Me.KryptonLabel1)
        Me.KryptonPanel1.Controls.Add(Me.gbExtraLayer)
        Me.KryptonPanel1.Controls.Add(Me.Slider3)
        Me.KryptonPanel1.Controls.Add(Me.Slider2)
        Me.KryptonPanel1.Controls.Add(Me.gbOther)
        Me.KryptonPanel1.Controls.Add(Me.PanelPinstripes)
        Me.KryptonPanel1.Controls.Add(Me.StatusStrip1)
        Me.KryptonPanel1.Controls.Add(Me.btnOpenTemplate)
        Me.KryptonPanel1.Controls.Add(Me.btnSaveTemplate)
        Me.KryptonPanel1.Controls.Add(Me.Slider1)
        Me.KryptonPanel1.Controls.Add(Me.KryptonGroupBox2)
        Me.KryptonPanel1.Controls.Add(Me.KryptonGroupBox1)
        Me.KryptonPanel1.Controls.Add(Me.txtNewTeamName)
        Me.KryptonPanel1.Controls.Add(Me.gbShading)
        Me.KryptonPanel1.Controls.Add(Me.gbFont)
        Me.KryptonPanel1.Controls.Add(Me.btnSelectFile)
        Me.KryptonPanel1.Controls.Add(Me.btnExit)
        Me.KryptonPanel1.Controls.Add(Me.gbLogo)
        Me.KryptonPanel1.Controls.Add(Me.txtTeamName)
        Me.KryptonPanel1.Controls.Add(Me.pbLogo)
        Me.KryptonPanel1.Controls.Add(Me.btnSave)
        Me.KryptonPanel1.Controls.Add(Me.pbBallcap)
        Me.KryptonPanel1.Controls.Add(Me.MenuStrip1)
        Me.KryptonPanel1.Controls.Add(Me.gbNudge)
        Me.KryptonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel1.Name = "KryptonPanel1"
        Me.KryptonPanel1.Size = New System.Drawing.Size(892, 689)
        Me.KryptonPanel1.TabIndex = 0
        '
        'btnResetAllControls
        '
        Me.btnResetAllControls.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Alternate
        Me.btnResetAllControls.Location = New System.Drawing.Point(813, 3)
        Me.btnResetAllControls.Name = "btnResetAllControls"
        Me.btnResetAllControls.Size = New System.Drawing.Size(66, 25)
        Me.btnResetAllControls.TabIndex = 45
        Me.btnResetAllControls.Values.Text = "Clear All"
        '
        'KryptonLabel1
        '
        Me.KryptonLabel1.Location = New System.Drawing.Point(243, 545)
        Me.KryptonLabel1.Name = "KryptonLabel1"
        Me.KryptonLabel1.Size = New System.Drawing.Size(53, 20)
        Me.KryptonLabel1.TabIndex = 44
        Me.KryptonLabel1.Values.Text = "1 Text 2"
        '
        'gbExtraLayer
        '
        Me.gbExtraLayer.Location = New System.Drawing.Point(730, 450)
        Me.gbExtraLayer.Name = "gbExtraLayer"
        '
        'gbExtraLayer.Panel
        '
        Me.gbExtraLayer.Panel.Controls.Add(Me.txtExtraLayers)
        Me.gbExtraLayer.Panel.Controls.Add(Me.btnImportLayer)
        Me.gbExtraLayer.Panel.Controls.Add(Me.chkUseExtraLayer)
        Me.gbExtraLayer.Size = New System.Drawing.Size(150, 88)
        Me.gbExtraLayer.TabIndex = 35
        Me.gbExtraLayer.Text = "Extra Layer"
        Me.gbExtraLayer.Values.Heading = "Extra Layer"
        '
        'txtExtraLayers
        '
        Me.txtExtraLayers.Enabled = False
        Me.txtExtraLayers.Location = New System.Drawing.Point(121, 1)
        Me.txtExtraLayers.Name = "txtExtraLayers"
        Me.txtExtraLayers.ReadOnly = True
        Me.txtExtraLayers.Size = New System.Drawing.Size(20, 20)
        Me.txtExtraLayers.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtExtraLayers.TabIndex = 36
        Me.txtExtraLayers.Text = "0"
        Me.txtExtraLayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnImportLayer
        '
        Me.btnImportLayer.Enabled = False
        Me.btnImportLayer.Location = New System.Drawing.Point(6, 27)
        Me.btnImportLayer.Name = "btnImportLayer"
        Me.btnImportLayer.Size = New System.Drawing.Size(135, 30)
        Me.btnImportLayer.StateCommon.Back.Image = CType(resources.GetObject("btnImportLayer.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnImportLayer.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnImportLayer.TabIndex = 21
        Me.btnImportLayer.Values.Text = "Import Layer"
        '
        'chkUseExtraLayer
        '
        Me.chkUseExtraLayer.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkUseExtraLayer.Location = New System.Drawing.Point(6, 1)
        Me.chkUseExtraLayer.Name = "chkUseExtraLayer"
        Me.chkUseExtraLayer.Size = New System.Drawing.Size(106, 20)
        Me.chkUseExtraLayer.TabIndex = 3
        Me.chkUseExtraLayer.Text = "Use Extra Layer"
        Me.chkUseExtraLayer.Values.Text = "Use Extra Layer"
        '
        'Slider3
        '
        Me.Slider3.AutoSize = False
        Me.Slider3.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Slider3.DrawBackground = True
        Me.Slider3.Location = New System.Drawing.Point(310, 545)
        Me.Slider3.Maximum = 200
        Me.Slider3.Name = "Slider3"
        Me.Slider3.Size = New System.Drawing.Size(215, 30)
        Me.Slider3.TabIndex = 43
        Me.Slider3.TickFrequency = 10
        Me.ToolTip1.SetToolTip(Me.Slider3, "Resize Text 1")
        Me.Slider3.Value = 40
        '
        'Slider2
        '
        Me.Slider2.AutoSize = False
        Me.Slider2.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Slider2.DrawBackground = True
        Me.Slider2.Location = New System.Drawing.Point(13, 545)
        Me.Slider2.Maximum = 200
        Me.Slider2.Name = "Slider2"
        Me.Slider2.Size = New System.Drawing.Size(215, 30)
        Me.Slider2.TabIndex = 42
        Me.Slider2.TickFrequency = 10
        Me.ToolTip1.SetToolTip(Me.Slider2, "Resize Text 1")
        Me.Slider2.Value = 40
        '
        'gbOther
        '
        Me.gbOther.Location = New System.Drawing.Point(568, 499)
        Me.gbOther.Name = "gbOther"
        '
        'gbOther.Panel
        '
        Me.gbOther.Panel.Controls.Add(Me.chkEyelets)
        Me.gbOther.Panel.Controls.Add(Me.chkBiColor)
        Me.gbOther.Size = New System.Drawing.Size(150, 58)
        Me.gbOther.TabIndex = 27
        Me.gbOther.Text = "Other Objects"
        Me.gbOther.Values.Heading = "Other Objects"
        '
        'chkEyelets
        '
        Me.chkEyelets.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkEyelets.Location = New System.Drawing.Point(80, 4)
        Me.chkEyelets.Name = "chkEyelets"
        Me.chkEyelets.Size = New System.Drawing.Size(61, 20)
        Me.chkEyelets.TabIndex = 32
        Me.chkEyelets.Text = "Eyelets"
        Me.chkEyelets.Values.Text = "Eyelets"
        '
        'chkBiColor
        '
        Me.chkBiColor.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkBiColor.Location = New System.Drawing.Point(6, 4)
        Me.chkBiColor.Name = "chkBiColor"
        Me.chkBiColor.Size = New System.Drawing.Size(68, 20)
        Me.chkBiColor.TabIndex = 2
        Me.chkBiColor.Text = "Bi-Color"
        Me.chkBiColor.Values.Text = "Bi-Color"
        '
        'PanelPinstripes
        '
        Me.PanelPinstripes.Controls.Add(Me.Header2)
        Me.PanelPinstripes.Controls.Add(Me.Header1)
        Me.PanelPinstripes.Location = New System.Drawing.Point(730, 365)
        Me.PanelPinstripes.Name = "PanelPinstripes"
        Me.PanelPinstripes.Size = New System.Drawing.Size(150, 96)
        Me.PanelPinstripes.TabIndex = 36
        '
        'Header2
        '
        Me.Header2.AutoSize = True
        Me.Header2.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ButtonSpecHeader2})
        Me.Header2.Collapsed = True
        Me.Header2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header2.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.DockInactive
        Me.Header2.HeaderVisibleSecondary = False
        Me.Header2.Location = New System.Drawing.Point(0, 61)
        Me.Header2.Name = "Header2"
        '
        'Header2.Panel
        '
        Me.Header2.Panel.Controls.Add(Me.KryptonPanel4)
        Me.Header2.Size = New System.Drawing.Size(150, 22)
        Me.Header2.TabIndex = 1
        Me.Header2.ValuesPrimary.Heading = "Bill"
        Me.Header2.ValuesPrimary.Image = CType(resources.GetObject("Header2.ValuesPrimary.Image"), System.Drawing.Image)
        '
        'ButtonSpecHeader2
        '
        Me.ButtonSpecHeader2.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinHorizontal
        Me.ButtonSpecHeader2.UniqueName = "02FF50BA85DB4FCA82B574C265647690"
        '
        'KryptonPanel4
        '
        Me.KryptonPanel4.AutoSize = True
        Me.KryptonPanel4.Controls.Add(Me.cboBillElements)
        Me.KryptonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel4.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel4.Name = "KryptonPanel4"
        Me.KryptonPanel4.Size = New System.Drawing.Size(148, 93)
        Me.KryptonPanel4.TabIndex = 0
        '
        'cboBillElements
        '
        Me.cboBillElements.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBillElements.DropDownWidth = 121
        Me.cboBillElements.Items.AddRange(New Object() {"None", "Curved", "Peak Band", "Top Brim"})
        Me.cboBillElements.Location = New System.Drawing.Point(9, 8)
        Me.cboBillElements.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.cboBillElements.Name = "cboBillElements"
        Me.cboBillElements.Size = New System.Drawing.Size(130, 21)
        Me.cboBillElements.TabIndex = 30
        Me.cboBillElements.Text = "None"
        '
        'Header1
        '
        Me.Header1.AutoSize = True
        Me.Header1.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ButtonSpecHeader1})
        Me.Header1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Header1.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.DockInactive
        Me.Header1.HeaderVisibleSecondary = False
        Me.Header1.Location = New System.Drawing.Point(0, 0)
        Me.Header1.Name = "Header1"
        '
        'Header1.Panel
        '
        Me.Header1.Panel.Controls.Add(Me.KryptonPanel3)
        Me.Header1.Size = New System.Drawing.Size(150, 61)
        Me.Header1.TabIndex = 0
        Me.Header1.ValuesPrimary.Heading = "Pinstripes"
        Me.Header1.ValuesPrimary.Image = CType(resources.GetObject("Header1.ValuesPrimary.Image"), System.Drawing.Image)
        '
        'ButtonSpecHeader1
        '
        Me.ButtonSpecHeader1.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.PinVertical
        Me.ButtonSpecHeader1.UniqueName = "02FF50BA85DB4FCA82B574C265647690"
        '
        'KryptonPanel3
        '
        Me.KryptonPanel3.AutoSize = True
        Me.KryptonPanel3.Controls.Add(Me.cboPinstripes)
        Me.KryptonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KryptonPanel3.Location = New System.Drawing.Point(0, 0)
        Me.KryptonPanel3.Name = "KryptonPanel3"
        Me.KryptonPanel3.Size = New System.Drawing.Size(148, 38)
        Me.KryptonPanel3.TabIndex = 0
        '
        'cboPinstripes
        '
        Me.cboPinstripes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPinstripes.DropDownWidth = 121
        Me.cboPinstripes.Items.AddRange(New Object() {"None", "Narrow", "Wide", "Wider"})
        Me.cboPinstripes.Location = New System.Drawing.Point(9, 8)
        Me.cboPinstripes.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.cboPinstripes.Name = "cboPinstripes"
        Me.cboPinstripes.Size = New System.Drawing.Size(130, 21)
        Me.cboPinstripes.TabIndex = 30
        Me.cboPinstripes.Text = "None"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 667)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(892, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'btnOpenTemplate
        '
        Me.btnOpenTemplate.Location = New System.Drawing.Point(567, 567)
        Me.btnOpenTemplate.Name = "btnOpenTemplate"
        Me.btnOpenTemplate.Size = New System.Drawing.Size(150, 40)
        Me.btnOpenTemplate.StateCommon.Back.Image = CType(resources.GetObject("btnOpenTemplate.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnOpenTemplate.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnOpenTemplate.StateCommon.Content.Padding = New System.Windows.Forms.Padding(-1, -1, -21, -1)
        Me.btnOpenTemplate.TabIndex = 33
        Me.btnOpenTemplate.Values.Text = "&Open Template"
        '
        'btnSaveTemplate
        '
        Me.btnSaveTemplate.Location = New System.Drawing.Point(567, 615)
        Me.btnSaveTemplate.Name = "btnSaveTemplate"
        Me.btnSaveTemplate.Size = New System.Drawing.Size(150, 40)
        Me.btnSaveTemplate.StateCommon.Back.Image = My.Resources.Resources.save_icon40x40
        Me.btnSaveTemplate.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnSaveTemplate.StateCommon.Content.Padding = New System.Windows.Forms.Padding(-1, -1, -21, -1)
        Me.btnSaveTemplate.TabIndex = 32
        Me.btnSaveTemplate.Values.Text = "Save &Template"
        '
        'Slider1
        '
        Me.Slider1.AutoSize = False
        Me.Slider1.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.Slider1.DrawBackground = True
        Me.Slider1.Location = New System.Drawing.Point(532, 27)
        Me.Slider1.Maximum = 200
        Me.Slider1.Name = "Slider1"
        Me.Slider1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Slider1.Size = New System.Drawing.Size(28, 512)
        Me.Slider1.TabIndex = 31
        Me.Slider1.TickFrequency = 5
        Me.Slider1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.Slider1, "Resize Logo")
        Me.Slider1.Value = 48
        '
        'KryptonGroupBox2
        '
        Me.KryptonGroupBox2.Location = New System.Drawing.Point(730, 263)
        Me.KryptonGroupBox2.Name = "KryptonGroupBox2"
        '
        'KryptonGroupBox2.Panel
        '
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.txtOpacityPercentTextures)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.tbTextures)
        Me.KryptonGroupBox2.Panel.Controls.Add(Me.cboTextures)
        Me.KryptonGroupBox2.Size = New System.Drawing.Size(150, 92)
        Me.KryptonGroupBox2.TabIndex = 30
        Me.KryptonGroupBox2.Text = "Textures"
        Me.KryptonGroupBox2.Values.Heading = "Textures"
        '
        'txtOpacityPercentTextures
        '
        Me.txtOpacityPercentTextures.Location = New System.Drawing.Point(107, 24)
        Me.txtOpacityPercentTextures.Name = "txtOpacityPercentTextures"
        Me.txtOpacityPercentTextures.ReadOnly = True
        Me.txtOpacityPercentTextures.Size = New System.Drawing.Size(34, 20)
        Me.txtOpacityPercentTextures.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtOpacityPercentTextures.TabIndex = 36
        Me.txtOpacityPercentTextures.Text = "25%"
        Me.txtOpacityPercentTextures.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbTextures
        '
        Me.tbTextures.AutoSize = False
        Me.tbTextures.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.tbTextures.DrawBackground = True
        Me.tbTextures.Location = New System.Drawing.Point(6, 47)
        Me.tbTextures.Maximum = 100
        Me.tbTextures.Name = "tbTextures"
        Me.tbTextures.Size = New System.Drawing.Size(135, 27)
        Me.tbTextures.TabIndex = 32
        Me.tbTextures.TickFrequency = 5
        Me.tbTextures.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        Me.tbTextures.Value = 25
        '
        'cboTextures
        '
        Me.cboTextures.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTextures.DropDownWidth = 121
        Me.cboTextures.Items.AddRange(New Object() {"None", "Knit", "Mesh", "Motted", "Grain"})
        Me.cboTextures.Location = New System.Drawing.Point(6, 0)
        Me.cboTextures.Name = "cboTextures"
        Me.cboTextures.Size = New System.Drawing.Size(135, 21)
        Me.cboTextures.TabIndex = 31
        Me.cboTextures.Text = "None"
        '
        'KryptonGroupBox1
        '
        Me.KryptonGroupBox1.Location = New System.Drawing.Point(730, 27)
        Me.KryptonGroupBox1.Name = "KryptonGroupBox1"
        '
        'KryptonGroupBox1.Panel
        '
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.dbSelectColorItem)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.GEyeDropper1)
        Me.KryptonGroupBox1.Panel.Controls.Add(Me.KryptonColorButton1)
        Me.KryptonGroupBox1.Size = New System.Drawing.Size(150, 118)
        Me.KryptonGroupBox1.TabIndex = 28
        Me.KryptonGroupBox1.Text = "Select Colors"
        Me.KryptonGroupBox1.Values.Heading = "Select Colors"
        '
        'dbSelectColorItem
        '
        Me.dbSelectColorItem.KryptonContextMenu = Me.KryptonContextMenu1
        Me.dbSelectColorItem.Location = New System.Drawing.Point(41, 6)
        Me.dbSelectColorItem.Name = "dbSelectColorItem"
        Me.dbSelectColorItem.Size = New System.Drawing.Size(100, 44)
        Me.dbSelectColorItem.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.dbSelectColorItem, "Select Object to Color")
        Me.dbSelectColorItem.Values.Text = "Main"
        '
        'KryptonContextMenu1
        '
        Me.KryptonContextMenu1.Items.AddRange(New ComponentFactory.Krypton.Toolkit.KryptonContextMenuItemBase() {Me.KryptonContextMenuHeading1, Me.KryptonContextMenuSeparator1, Me.KryptonContextMenuRadioButton1, Me.KryptonContextMenuRadioButton2, Me.KryptonContextMenuRadioButton3, Me.KryptonContextMenuRadioButton4, Me.KryptonContextMenuRadioButton5, Me.KryptonContextMenuRadioButton6, Me.KryptonContextMenuRadioButton10, Me.KryptonContextMenuRadioButton7, Me.KryptonContextMenuRadioButton8, Me.KryptonContextMenuRadioButton9, Me.KryptonContextMenuRadioButton11, Me.KryptonContextMenuRadioButton12})
        '
        'KryptonContextMenuHeading1
        '
        Me.KryptonContextMenuHeading1.ExtraText = ""
        Me.KryptonContextMenuHeading1.Text = "Object to Color"
        '
        'KryptonContextMenuRadioButton1
        '
        Me.KryptonContextMenuRadioButton1.ExtraText = ""
        Me.KryptonContextMenuRadioButton1.Text = "Main"
        '
        'KryptonContextMenuRadioButton2
        '
        Me.KryptonContextMenuRadioButton2.ExtraText = ""
        Me.KryptonContextMenuRadioButton2.Text = "Bill"
        '
        'KryptonContextMenuRadioButton3
        '
        Me.KryptonContextMenuRadioButton3.ExtraText = ""
        Me.KryptonContextMenuRadioButton3.Text = "Bill Under"
        '
        'KryptonContextMenuRadioButton4
        '
        Me.KryptonContextMenuRadioButton4.ExtraText = ""
        Me.KryptonContextMenuRadioButton4.Text = "Button"
        '
        'KryptonContextMenuRadioButton5
        '
        Me.KryptonContextMenuRadioButton5.Enabled = False
        Me.KryptonContextMenuRadioButton5.ExtraText = ""
        Me.KryptonContextMenuRadioButton5.Text = "Font"
        '
        'KryptonContextMenuRadioButton6
        '
        Me.KryptonContextMenuRadioButton6.Enabled = False
        Me.KryptonContextMenuRadioButton6.ExtraText = ""
        Me.KryptonContextMenuRadioButton6.Text = "Font Outline 1"
        '
        'KryptonContextMenuRadioButton10
        '
        Me.KryptonContextMenuRadioButton10.Enabled = False
        Me.KryptonContextMenuRadioButton10.ExtraText = ""
        Me.KryptonContextMenuRadioButton10.Text = "Font Outline 2"
        '
        'KryptonContextMenuRadioButton7
        '
        Me.KryptonContextMenuRadioButton7.Enabled = False
        Me.KryptonContextMenuRadioButton7.ExtraText = ""
        Me.KryptonContextMenuRadioButton7.Text = "Pinstripes"
        '
        'KryptonContextMenuRadioButton8
        '
        Me.KryptonContextMenuRadioButton8.Enabled = False
        Me.KryptonContextMenuRadioButton8.ExtraText = ""
        Me.KryptonContextMenuRadioButton8.Text = "Bi-Color (Sides)"
        '
        'KryptonContextMenuRadioButton9
        '
        Me.KryptonContextMenuRadioButton9.Enabled = False
        Me.KryptonContextMenuRadioButton9.ExtraText = ""
        Me.KryptonContextMenuRadioButton9.Text = "Eyelets"
        '
        'KryptonContextMenuRadioButton11
        '
        Me.KryptonContextMenuRadioButton11.Enabled = False
        Me.KryptonContextMenuRadioButton11.ExtraText = ""
        Me.KryptonContextMenuRadioButton11.Text = "Bill Element 1"
        '
        'KryptonContextMenuRadioButton12
        '
        Me.KryptonContextMenuRadioButton12.Enabled = False
        Me.KryptonContextMenuRadioButton12.ExtraText = ""
        Me.KryptonContextMenuRadioButton12.Text = "Bill Element 2"
        '
        'GEyeDropper1
        '
        Me.GEyeDropper1.BackColor = System.Drawing.Color.Transparent
        Me.GEyeDropper1.BorderColor = System.Drawing.Color.Black
        Me.GEyeDropper1.ButtonColor = System.Drawing.Color.WhiteSmoke
        Me.GEyeDropper1.Location = New System.Drawing.Point(6, 6)
        Me.GEyeDropper1.Name = "GEyeDropper1"
        Me.GEyeDropper1.SelectedColor = System.Drawing.Color.Empty
        Me.GEyeDropper1.ShowSelectedSwatch = True
        Me.GEyeDropper1.Size = New System.Drawing.Size(21, 21)
        Me.GEyeDropper1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.GEyeDropper1, "Left Click Hold and Drag to Color")
        Me.GEyeDropper1.ZoomLevel = ColorPickerLib.gEyeDropper.eZoomLevel.Times5
        Me.GEyeDropper1.ZoomWindowType = ColorPickerLib.gEyeDropper.eZoomWindowType.windowType_8
        '
        'KryptonColorButton1
        '
        Me.KryptonColorButton1.Location = New System.Drawing.Point(6, 60)
        Me.KryptonColorButton1.Name = "KryptonColorButton1"
        Me.KryptonColorButton1.Size = New System.Drawing.Size(135, 30)
        Me.KryptonColorButton1.TabIndex = 25
        Me.KryptonColorButton1.Values.Text = "Main Color"
        '
        'txtNewTeamName
        '
        Me.txtNewTeamName.Location = New System.Drawing.Point(12, 622)
        Me.txtNewTeamName.Name = "txtNewTeamName"
        Me.txtNewTeamName.ReadOnly = True
        Me.txtNewTeamName.Size = New System.Drawing.Size(319, 20)
        Me.txtNewTeamName.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtNewTeamName.TabIndex = 24
        '
        'gbShading
        '
        Me.gbShading.Location = New System.Drawing.Point(730, 147)
        Me.gbShading.Name = "gbShading"
        '
        'gbShading.Panel
        '
        Me.gbShading.Panel.Controls.Add(Me.txtOpacityPercentDark)
        Me.gbShading.Panel.Controls.Add(Me.txtOpacityPercentLight)
        Me.gbShading.Panel.Controls.Add(Me.tbDark)
        Me.gbShading.Panel.Controls.Add(Me.tbLight)
        Me.gbShading.Panel.Controls.Add(Me.chkDark)
        Me.gbShading.Panel.Controls.Add(Me.chkLight)
        Me.gbShading.Size = New System.Drawing.Size(150, 114)
        Me.gbShading.TabIndex = 23
        Me.gbShading.Text = "Shading"
        Me.gbShading.Values.Heading = "Shading"
        '
        'txtOpacityPercentDark
        '
        Me.txtOpacityPercentDark.Enabled = False
        Me.txtOpacityPercentDark.Location = New System.Drawing.Point(107, 45)
        Me.txtOpacityPercentDark.Name = "txtOpacityPercentDark"
        Me.txtOpacityPercentDark.ReadOnly = True
        Me.txtOpacityPercentDark.Size = New System.Drawing.Size(34, 20)
        Me.txtOpacityPercentDark.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtOpacityPercentDark.TabIndex = 35
        Me.txtOpacityPercentDark.Text = "20%"
        Me.txtOpacityPercentDark.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOpacityPercentLight
        '
        Me.txtOpacityPercentLight.Location = New System.Drawing.Point(107, 0)
        Me.txtOpacityPercentLight.Name = "txtOpacityPercentLight"
        Me.txtOpacityPercentLight.ReadOnly = True
        Me.txtOpacityPercentLight.Size = New System.Drawing.Size(34, 20)
        Me.txtOpacityPercentLight.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtOpacityPercentLight.TabIndex = 34
        Me.txtOpacityPercentLight.Text = "25%"
        Me.txtOpacityPercentLight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbDark
        '
        Me.tbDark.AutoSize = False
        Me.tbDark.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.tbDark.DrawBackground = True
        Me.tbDark.Enabled = False
        Me.tbDark.Location = New System.Drawing.Point(6, 68)
        Me.tbDark.Maximum = 100
        Me.tbDark.Name = "tbDark"
        Me.tbDark.Size = New System.Drawing.Size(135, 27)
        Me.tbDark.TabIndex = 33
        Me.tbDark.TickFrequency = 5
        Me.tbDark.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        Me.tbDark.Value = 20
        '
        'tbLight
        '
        Me.tbLight.AutoSize = False
        Me.tbLight.BackStyle = CType(57, ComponentFactory.Krypton.Toolkit.PaletteBackStyle)
        Me.tbLight.DrawBackground = True
        Me.tbLight.Location = New System.Drawing.Point(6, 23)
        Me.tbLight.Maximum = 100
        Me.tbLight.Name = "tbLight"
        Me.tbLight.Size = New System.Drawing.Size(135, 27)
        Me.tbLight.TabIndex = 0
        Me.tbLight.TickFrequency = 5
        Me.tbLight.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        Me.tbLight.Value = 25
        '
        'chkDark
        '
        Me.chkDark.Checked = True
        Me.chkDark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDark.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkDark.Location = New System.Drawing.Point(6, 45)
        Me.chkDark.Name = "chkDark"
        Me.chkDark.Size = New System.Drawing.Size(49, 20)
        Me.chkDark.TabIndex = 32
        Me.chkDark.Text = "Dark"
        Me.chkDark.Values.Text = "Dark"
        '
        'chkLight
        '
        Me.chkLight.Checked = True
        Me.chkLight.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLight.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkLight.Location = New System.Drawing.Point(6, 0)
        Me.chkLight.Name = "chkLight"
        Me.chkLight.Size = New System.Drawing.Size(51, 20)
        Me.chkLight.TabIndex = 30
        Me.chkLight.Text = "Light"
        Me.chkLight.Values.Text = "Light"
        '
        'gbFont
        '
        Me.gbFont.Location = New System.Drawing.Point(568, 263)
        Me.gbFont.Name = "gbFont"
        '
        'gbFont.Panel
        '
        Me.gbFont.Panel.Controls.Add(Me.nudTextAngle2)
        Me.gbFont.Panel.Controls.Add(Me.lblTextAngle2)
        Me.gbFont.Panel.Controls.Add(Me.nudTextAngle1)
        Me.gbFont.Panel.Controls.Add(Me.lblTextAngle1)
        Me.gbFont.Panel.Controls.Add(Me.chkUseText2)
        Me.gbFont.Panel.Controls.Add(Me.chkLockText)
        Me.gbFont.Panel.Controls.Add(Me.txtLetter2)
        Me.gbFont.Panel.Controls.Add(Me.nudOutlineSize2)
        Me.gbFont.Panel.Controls.Add(Me.KryptonLabel3)
        Me.gbFont.Panel.Controls.Add(Me.nudOutlineSize1)
        Me.gbFont.Panel.Controls.Add(Me.lblFontOutline)
        Me.gbFont.Panel.Controls.Add(Me.KryptonLabel2)
        Me.gbFont.Panel.Controls.Add(Me.txtSelectedFont)
        Me.gbFont.Panel.Controls.Add(Me.btnFont)
        Me.gbFont.Panel.Controls.Add(Me.txtLetter1)
        Me.gbFont.Size = New System.Drawing.Size(150, 234)
        Me.gbFont.TabIndex = 21
        Me.gbFont.Text = "Font"
        Me.gbFont.Values.Heading = "Font"
        '
        'nudTextAngle2
        '
        Me.nudTextAngle2.Location = New System.Drawing.Point(81, 179)
        Me.nudTextAngle2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudTextAngle2.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudTextAngle2.Name = "nudTextAngle2"
        Me.nudTextAngle2.Size = New System.Drawing.Size(60, 22)
        Me.nudTextAngle2.TabIndex = 46
        Me.nudTextAngle2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTextAngle2
        '
        Me.lblTextAngle2.Location = New System.Drawing.Point(81, 157)
        Me.lblTextAngle2.Name = "lblTextAngle2"
        Me.lblTextAngle2.Size = New System.Drawing.Size(52, 20)
        Me.lblTextAngle2.TabIndex = 45
        Me.lblTextAngle2.Values.Text = "Angle 2"
        '
        'nudTextAngle1
        '
        Me.nudTextAngle1.Location = New System.Drawing.Point(6, 179)
        Me.nudTextAngle1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nudTextAngle1.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudTextAngle1.Name = "nudTextAngle1"
        Me.nudTextAngle1.Size = New System.Drawing.Size(60, 22)
        Me.nudTextAngle1.TabIndex = 44
        Me.nudTextAngle1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTextAngle1
        '
        Me.lblTextAngle1.Location = New System.Drawing.Point(6, 157)
        Me.lblTextAngle1.Name = "lblTextAngle1"
        Me.lblTextAngle1.Size = New System.Drawing.Size(52, 20)
        Me.lblTextAngle1.TabIndex = 43
        Me.lblTextAngle1.Values.Text = "Angle 1"
        '
        'chkUseText2
        '
        Me.chkUseText2.Checked = True
        Me.chkUseText2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUseText2.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkUseText2.Location = New System.Drawing.Point(6, 25)
        Me.chkUseText2.Name = "chkUseText2"
        Me.chkUseText2.Size = New System.Drawing.Size(80, 20)
        Me.chkUseText2.TabIndex = 42
        Me.chkUseText2.Text = "Use Text 2"
        Me.chkUseText2.Values.Text = "Use Text 2"
        '
        'chkLockText
        '
        Me.chkLockText.Checked = True
        Me.chkLockText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLockText.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkLockText.Location = New System.Drawing.Point(93, 25)
        Me.chkLockText.Name = "chkLockText"
        Me.chkLockText.Size = New System.Drawing.Size(48, 20)
        Me.chkLockText.TabIndex = 41
        Me.chkLockText.Text = "Lock"
        Me.chkLockText.Values.Text = "Lock"
        '
        'txtLetter2
        '
        Me.txtLetter2.Location = New System.Drawing.Point(101, 1)
        Me.txtLetter2.MaxLength = 6
        Me.txtLetter2.Name = "txtLetter2"
        Me.txtLetter2.Size = New System.Drawing.Size(40, 20)
        Me.txtLetter2.TabIndex = 40
        Me.txtLetter2.Text = "C"
        Me.txtLetter2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nudOutlineSize2
        '
        Me.nudOutlineSize2.Location = New System.Drawing.Point(81, 132)
        Me.nudOutlineSize2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOutlineSize2.Name = "nudOutlineSize2"
        Me.nudOutlineSize2.Size = New System.Drawing.Size(60, 22)
        Me.nudOutlineSize2.TabIndex = 39
        Me.nudOutlineSize2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'KryptonLabel3
        '
        Me.KryptonLabel3.Location = New System.Drawing.Point(81, 110)
        Me.KryptonLabel3.Name = "KryptonLabel3"
        Me.KryptonLabel3.Size = New System.Drawing.Size(60, 20)
        Me.KryptonLabel3.TabIndex = 38
        Me.KryptonLabel3.Values.Text = "Outline 2"
        '
        'nudOutlineSize1
        '
        Me.nudOutlineSize1.Location = New System.Drawing.Point(6, 132)
        Me.nudOutlineSize1.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudOutlineSize1.Name = "nudOutlineSize1"
        Me.nudOutlineSize1.Size = New System.Drawing.Size(60, 22)
        Me.nudOutlineSize1.TabIndex = 37
        Me.nudOutlineSize1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFontOutline
        '
        Me.lblFontOutline.Location = New System.Drawing.Point(6, 110)
        Me.lblFontOutline.Name = "lblFontOutline"
        Me.lblFontOutline.Size = New System.Drawing.Size(60, 20)
        Me.lblFontOutline.TabIndex = 29
        Me.lblFontOutline.Values.Text = "Outline 1"
        '
        'KryptonLabel2
        '
        Me.KryptonLabel2.Location = New System.Drawing.Point(6, 1)
        Me.KryptonLabel2.Name = "KryptonLabel2"
        Me.KryptonLabel2.Size = New System.Drawing.Size(33, 20)
        Me.KryptonLabel2.TabIndex = 26
        Me.KryptonLabel2.Values.Text = "Text"
        '
        'txtSelectedFont
        '
        Me.txtSelectedFont.Location = New System.Drawing.Point(6, 51)
        Me.txtSelectedFont.Name = "txtSelectedFont"
        Me.txtSelectedFont.ReadOnly = True
        Me.txtSelectedFont.Size = New System.Drawing.Size(135, 20)
        Me.txtSelectedFont.StateCommon.Back.Color1 = System.Drawing.Color.LightSlateGray
        Me.txtSelectedFont.TabIndex = 25
        Me.txtSelectedFont.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnFont
        '
        Me.btnFont.Enabled = False
        Me.btnFont.Location = New System.Drawing.Point(6, 77)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(135, 30)
        Me.btnFont.StateCommon.Back.Image = CType(resources.GetObject("btnFont.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnFont.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnFont.TabIndex = 13
        Me.btnFont.Values.Text = "Select &Font"
        '
        'txtLetter1
        '
        Me.txtLetter1.Location = New System.Drawing.Point(58, 1)
        Me.txtLetter1.MaxLength = 6
        Me.txtLetter1.Name = "txtLetter1"
        Me.txtLetter1.Size = New System.Drawing.Size(40, 20)
        Me.txtLetter1.TabIndex = 14
        Me.txtLetter1.Text = "B"
        Me.txtLetter1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSelectFile
        '
        Me.btnSelectFile.Location = New System.Drawing.Point(568, 184)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(150, 30)
        Me.btnSelectFile.StateCommon.Back.Image = CType(resources.GetObject("btnSelectFile.StateCommon.Back.Image"), System.Drawing.Image)
        Me.btnSelectFile.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnSelectFile.TabIndex = 20
        Me.btnSelectFile.Values.Text = "Add &Image"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(730, 605)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(150, 50)
        Me.btnExit.StateCommon.Back.Image = My.Resources.Resources.exit_icon40x40
        Me.btnExit.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnExit.TabIndex = 19
        Me.btnExit.Values.Text = "E&xit"
        '
        'gbLogo
        '
        Me.gbLogo.Location = New System.Drawing.Point(568, 215)
        Me.gbLogo.Name = "gbLogo"
        '
        'gbLogo.Panel
        '
        Me.gbLogo.Panel.Controls.Add(Me.chkFromImage)
        Me.gbLogo.Panel.Controls.Add(Me.chkFromFont)
        Me.gbLogo.Size = New System.Drawing.Size(150, 46)
        Me.gbLogo.TabIndex = 18
        Me.gbLogo.Text = "Logo Source"
        Me.gbLogo.Values.Heading = "Logo Source"
        '
        'chkFromImage
        '
        Me.chkFromImage.Checked = True
        Me.chkFromImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFromImage.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkFromImage.Location = New System.Drawing.Point(6, -1)
        Me.chkFromImage.Name = "chkFromImage"
        Me.chkFromImage.Size = New System.Drawing.Size(57, 20)
        Me.chkFromImage.TabIndex = 41
        Me.chkFromImage.Text = "Image"
        Me.chkFromImage.Values.Text = "Image"
        '
        'chkFromFont
        '
        Me.chkFromFont.LabelStyle = ComponentFactory.Krypton.Toolkit.LabelStyle.NormalControl
        Me.chkFromFont.Location = New System.Drawing.Point(93, -1)
        Me.chkFromFont.Name = "chkFromFont"
        Me.chkFromFont.Size = New System.Drawing.Size(48, 20)
        Me.chkFromFont.TabIndex = 42
        Me.chkFromFont.Text = "Font"
        Me.chkFromFont.Values.Text = "Font"
        '
        'txtTeamName
        '
        Me.txtTeamName.Location = New System.Drawing.Point(13, 592)
        Me.txtTeamName.Name = "txtTeamName"
        Me.txtTeamName.Size = New System.Drawing.Size(319, 20)
        Me.txtTeamName.TabIndex = 15
        Me.txtTeamName.Text = "Enter Team Name"
        '
        'pbLogo
        '
        Me.pbLogo.BackColor = System.Drawing.Color.Black
        Me.pbLogo.Location = New System.Drawing.Point(568, 27)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(150, 150)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogo.TabIndex = 2
        Me.pbLogo.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(731, 547)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(150, 50)
        Me.btnSave.StateCommon.Back.Image = My.Resources.Resources.save_icon40x40
        Me.btnSave.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnSave.TabIndex = 1
        Me.btnSave.Values.Text = "&Save Cap"
        '
        'pbBallcap
        '
        Me.pbBallcap.BackColor = System.Drawing.Color.Black
        Me.pbBallcap.Location = New System.Drawing.Point(13, 27)
        Me.pbBallcap.Name = "pbBallcap"
        Me.pbBallcap.Size = New System.Drawing.Size(512, 512)
        Me.pbBallcap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbBallcap.TabIndex = 0
        Me.pbBallcap.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(892, 24)
        Me.MenuStrip1.TabIndex = 29
        Me.MenuStrip1.Text = "MenuStrip2"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem2.Text = "Options"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(52, 20)
        Me.ToolStripMenuItem1.Text = "&About"
        '
        'gbNudge
        '
        Me.gbNudge.Location = New System.Drawing.Point(375, 570)
        Me.gbNudge.Name = "gbNudge"
        '
        'gbNudge.Panel
        '
        Me.gbNudge.Panel.Controls.Add(Me.rdoNudgeText2)
        Me.gbNudge.Panel.Controls.Add(Me.rdoNudgeText1)
        Me.gbNudge.Panel.Controls.Add(Me.rdoNudgeImage)
        Me.gbNudge.Panel.Controls.Add(Me.btnNudgeDown)
        Me.gbNudge.Panel.Controls.Add(Me.btnNudgeUp)
        Me.gbNudge.Panel.Controls.Add(Me.btnNudgeRight)
        Me.gbNudge.Panel.Controls.Add(Me.btnNudgeLeft)
        Me.gbNudge.Size = New System.Drawing.Size(150, 85)
        Me.gbNudge.TabIndex = 41
        Me.gbNudge.Text = "Nudge"
        Me.gbNudge.Values.Heading = "Nudge"
        '
        'rdoNudgeText2
        '
        Me.rdoNudgeText2.Location = New System.Drawing.Point(13, 38)
        Me.rdoNudgeText2.Name = "rdoNudgeText2"
        Me.rdoNudgeText2.Size = New System.Drawing.Size(55, 20)
        Me.rdoNudgeText2.TabIndex = 43
        Me.rdoNudgeText2.Values.Text = "Text 2"
        '
        'rdoNudgeText1
        '
        Me.rdoNudgeText1.Checked = True
        Me.rdoNudgeText1.Location = New System.Drawing.Point(13, 18)
        Me.rdoNudgeText1.Name = "rdoNudgeText1"
        Me.rdoNudgeText1.Size = New System.Drawing.Size(55, 20)
        Me.rdoNudgeText1.TabIndex = 42
        Me.rdoNudgeText1.Values.Text = "Text 1"
        '
        'rdoNudgeImage
        '
        Me.rdoNudgeImage.Location = New System.Drawing.Point(13, -2)
        Me.rdoNudgeImage.Name = "rdoNudgeImage"
        Me.rdoNudgeImage.Size = New System.Drawing.Size(56, 20)
        Me.rdoNudgeImage.TabIndex = 41
        Me.rdoNudgeImage.Values.Text = "Image"
        '
        'btnNudgeDown
        '
        Me.btnNudgeDown.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Custom1
        Me.btnNudgeDown.Location = New System.Drawing.Point(96, 29)
        Me.btnNudgeDown.Name = "btnNudgeDown"
        Me.btnNudgeDown.Size = New System.Drawing.Size(20, 20)
        Me.btnNudgeDown.StateCommon.Back.Image = My.Resources.Resources.btn_down_20x20
        Me.btnNudgeDown.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.BottomMiddle
        Me.btnNudgeDown.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.btnNudgeDown, "Nudge Down")
        Me.btnNudgeDown.Values.Text = ""
        '
        'btnNudgeUp
        '
        Me.btnNudgeUp.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Custom1
        Me.btnNudgeUp.Location = New System.Drawing.Point(96, 9)
        Me.btnNudgeUp.Name = "btnNudgeUp"
        Me.btnNudgeUp.Orientation = ComponentFactory.Krypton.Toolkit.VisualOrientation.Bottom
        Me.btnNudgeUp.Size = New System.Drawing.Size(20, 20)
        Me.btnNudgeUp.StateCommon.Back.Image = My.Resources.Resources.btn_up_20x20
        Me.btnNudgeUp.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.TopMiddle
        Me.btnNudgeUp.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.btnNudgeUp, "Nudge Up")
        Me.btnNudgeUp.Values.Text = ""
        '
        'btnNudgeRight
        '
        Me.btnNudgeRight.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Custom1
        Me.btnNudgeRight.Location = New System.Drawing.Point(115, 19)
        Me.btnNudgeRight.Name = "btnNudgeRight"
        Me.btnNudgeRight.Orientation = ComponentFactory.Krypton.Toolkit.VisualOrientation.Left
        Me.btnNudgeRight.Size = New System.Drawing.Size(20, 20)
        Me.btnNudgeRight.StateCommon.Back.Image = My.Resources.Resources.btn_right_20x20
        Me.btnNudgeRight.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterRight
        Me.btnNudgeRight.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.btnNudgeRight, "Nudge Right")
        Me.btnNudgeRight.Values.Text = ""
        '
        'btnNudgeLeft
        '
        Me.btnNudgeLeft.ButtonStyle = ComponentFactory.Krypton.Toolkit.ButtonStyle.Custom1
        Me.btnNudgeLeft.Location = New System.Drawing.Point(77, 19)
        Me.btnNudgeLeft.Name = "btnNudgeLeft"
        Me.btnNudgeLeft.Orientation = ComponentFactory.Krypton.Toolkit.VisualOrientation.Right
        Me.btnNudgeLeft.Size = New System.Drawing.Size(20, 20)
        Me.btnNudgeLeft.StateCommon.Back.Image = My.Resources.Resources.btn_left_20x20
        Me.btnNudgeLeft.StateCommon.Back.ImageStyle = ComponentFactory.Krypton.Toolkit.PaletteImageStyle.CenterLeft
        Me.btnNudgeLeft.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.btnNudgeLeft, "Nudge Left")
        Me.btnNudgeLeft.Values.Text = ""
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'KryptonTaskDialog
        '
        Me.KryptonTaskDialog.CheckboxText = Nothing
        Me.KryptonTaskDialog.Content = Nothing
        Me.KryptonTaskDialog.DefaultRadioButton = Nothing
        Me.KryptonTaskDialog.FooterHyperlink = Nothing
        Me.KryptonTaskDialog.FooterText = Nothing
        Me.KryptonTaskDialog.MainInstruction = Nothing
        Me.KryptonTaskDialog.Tag = Nothing
        Me.KryptonTaskDialog.WindowTitle = Nothing
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 689)
        Me.Controls.Add(Me.KryptonPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ballcap Creator"
        CType(Me.KryptonPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel1.ResumeLayout(False)
        Me.KryptonPanel1.PerformLayout()
        CType(Me.gbExtraLayer.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExtraLayer.Panel.ResumeLayout(False)
        Me.gbExtraLayer.Panel.PerformLayout()
        CType(Me.gbExtraLayer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbExtraLayer.ResumeLayout(False)
        CType(Me.gbOther.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOther.Panel.ResumeLayout(False)
        Me.gbOther.Panel.PerformLayout()
        CType(Me.gbOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOther.ResumeLayout(False)
        CType(Me.PanelPinstripes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPinstripes.ResumeLayout(False)
        Me.PanelPinstripes.PerformLayout()
        CType(Me.Header2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header2.Panel.ResumeLayout(False)
        Me.Header2.Panel.PerformLayout()
        CType(Me.Header2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header2.ResumeLayout(False)
        CType(Me.KryptonPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel4.ResumeLayout(False)
        CType(Me.cboBillElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Header1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header1.Panel.ResumeLayout(False)
        Me.Header1.Panel.PerformLayout()
        CType(Me.Header1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Header1.ResumeLayout(False)
        CType(Me.KryptonPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonPanel3.ResumeLayout(False)
        CType(Me.cboPinstripes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.KryptonGroupBox2.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.Panel.ResumeLayout(False)
        Me.KryptonGroupBox2.Panel.PerformLayout()
        CType(Me.KryptonGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox2.ResumeLayout(False)
        CType(Me.cboTextures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KryptonGroupBox1.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.Panel.ResumeLayout(False)
        CType(Me.KryptonGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KryptonGroupBox1.ResumeLayout(False)
        CType(Me.gbShading.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbShading.Panel.ResumeLayout(False)
        Me.gbShading.Panel.PerformLayout()
        CType(Me.gbShading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbShading.ResumeLayout(False)
        CType(Me.gbFont.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFont.Panel.ResumeLayout(False)
        Me.gbFont.Panel.PerformLayout()
        CType(Me.gbFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFont.ResumeLayout(False)
        CType(Me.gbLogo.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLogo.Panel.ResumeLayout(False)
        Me.gbLogo.Panel.PerformLayout()
        CType(Me.gbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLogo.ResumeLayout(False)
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBallcap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.gbNudge.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNudge.Panel.ResumeLayout(False)
        Me.gbNudge.Panel.PerformLayout()
        CType(Me.gbNudge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNudge.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
