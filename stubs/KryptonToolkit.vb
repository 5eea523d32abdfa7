' Stand-in for Krypton Toolkit (ComponentFactory.Krypton.Toolkit), which no package source serves here.
' The themed drawing (palettes, renderers) is not rebuilt: each control hands its work on to the
' matching Windows Forms control, and the theme settings only keep their values.
' It holds only the types and members that the program's files use.
Imports System.ComponentModel

Namespace ComponentFactory.Krypton.Toolkit

    ''' <summary>
    ''' Keeps the designer's sizes: Mono's fallback fonts measure wider than the designer's, and
    ''' scaling to them would stretch the 512 x 512 cap box.
    ''' </summary>
    Public Class KryptonForm
        Inherits Form

        ''' <summary>
        ''' An empty body, so neither the form nor its children are ever rescaled by the AutoScale
        ''' factor, and ScaleChildren below says the same; a Windows Forms form, and KryptonForm
        ''' with it, resizes them to the current font or DPI.
        ''' </summary>
        Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        End Sub

        Protected Overrides ReadOnly Property ScaleChildren As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class KryptonPanel
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Values.Text and Values.Heading are the owner's Text; Image is drawn by the owner.</summary>
    Public Class KryptonValues
        Private ReadOnly owner As Control

        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub

        Public Property Text As String
            Get
                Return owner.Text
            End Get
            Set(value As String)
                owner.Text = value
            End Set
        End Property

        Public Property Heading As String
            Get
                Return owner.Text
            End Get
            Set(value As String)
                owner.Text = value
            End Set
        End Property

        ''' <summary>
        ''' This value is only kept, and only KryptonHeaderGroup draws it, for its heading. In
        ''' Krypton, the values image shows on the button, label, check box or radio button itself.
        ''' </summary>
        Public Property Image As Image
    End Class

    ''' <summary>StateCommon: Back.Image and ImageStyle are a button's image, Back.Color1 the back colour, Content.Padding the padding.</summary>
    Public Class PaletteState
        Public ReadOnly Property Back As PaletteBack
        Public ReadOnly Property Content As PaletteContent

        Friend Sub New(owner As Control)
            Back = New PaletteBack(owner)
            Content = New PaletteContent(owner)
        End Sub
    End Class

    Public Class PaletteBack
        Private ReadOnly owner As Control

        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub

        Public Property Image As Image
            Get
                Return CType(owner, ButtonBase).Image
            End Get
            Set(value As Image)
                CType(owner, ButtonBase).Image = value
            End Set
        End Property

        Public Property ImageStyle As PaletteImageStyle
            Get
                Return CType(CType(owner, ButtonBase).ImageAlign, PaletteImageStyle)
            End Get
            Set(value As PaletteImageStyle)
                CType(owner, ButtonBase).ImageAlign = CType(value, ContentAlignment)
            End Set
        End Property

        Public Property Color1 As Color
            Get
                Return owner.BackColor
            End Get
            Set(value As Color)
                owner.BackColor = value
            End Set
        End Property

        Public Property ColorStyle As PaletteColorStyle
    End Class

    Public Class PaletteContent
        Private ReadOnly owner As Control

        Friend Sub New(owner As Control)
            Me.owner = owner
        End Sub

        Public Property Padding As Padding
            Get
                Return owner.Padding
            End Get
            Set(value As Padding)
                owner.Padding = value
            End Set
        End Property
    End Class

    ' The image places name the matching ContentAlignment.
    Public Enum PaletteImageStyle
        TopMiddle = ContentAlignment.TopCenter
        CenterLeft = ContentAlignment.MiddleLeft
        CenterRight = ContentAlignment.MiddleRight
        BottomMiddle = ContentAlignment.BottomCenter
    End Enum

    Public Enum PaletteColorStyle
        Switch25
    End Enum

    Public Enum ButtonStyle
        Alternate
        Custom1
    End Enum

    Public Enum LabelStyle
        NormalControl
    End Enum

    Public Enum VisualOrientation
        Bottom
        Left
        Right
    End Enum

    ' The designer names the track bars' back style only by its number; an Enum needs one member.
    Public Enum PaletteBackStyle
        Style57 = 57
    End Enum

    Public Enum PaletteTrackBarSize
        Small
    End Enum

    Public Enum HeaderStyle
        DockInactive
    End Enum

    Public Enum PaletteButtonSpecStyle
        PinVertical
        PinHorizontal
    End Enum

    Public Enum PaletteMode
        SparkleBlue
    End Enum

    Public Enum PaletteModeManager
        Custom
    End Enum

    <Flags>
    Public Enum TaskDialogButtons
        Yes = 1
        No = 2
    End Enum

    Public Class KryptonManager
        Inherits Component

        Public Property GlobalPalette As KryptonPalette
        Public Property GlobalPaletteMode As PaletteModeManager

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class KryptonPalette
        Inherits Component

        Public Property BasePaletteMode As PaletteMode
        Public ReadOnly Property ButtonStyles As New PaletteButtonStyles

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    Public Class PaletteButtonStyles
        Public ReadOnly Property ButtonCustom1 As New PaletteButtonStyle
    End Class

    Public Class PaletteButtonStyle
        ''' <summary>
        ''' With no owner control, this state's Back and Content properties have nothing behind them
        ''' to read or set. Krypton keeps those values on the custom button style itself.
        ''' </summary>
        Public ReadOnly Property StateCommon As New PaletteState(Nothing)
    End Class

    Public Class KryptonButton
        Inherits Button

        Public ReadOnly Property Values As New KryptonValues(Me)
        Public ReadOnly Property StateCommon As New PaletteState(Me)
        Public Property ButtonStyle As ButtonStyle
        Public Property Orientation As VisualOrientation
    End Class

    ''' <summary>PerformDropDown shows its KryptonContextMenu under the button.</summary>
    Public Class KryptonDropButton
        Inherits KryptonButton

        Public Property KryptonContextMenu As KryptonContextMenu

        Public Sub PerformDropDown()
            KryptonContextMenu.Show(Me, New Point(0, Height))
        End Sub
    End Class

    Public Class ColorEventArgs
        Inherits EventArgs

        Public ReadOnly Property Color As Color

        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    ''' <summary>Shows SelectedColor as a bar on the button; PerformDropDown lets the user pick it in a ColorDialog.</summary>
    Public Class KryptonColorButton
        Inherits KryptonButton

        Private _selectedColor As Color
        Public Event SelectedColorChanged As EventHandler(Of ColorEventArgs)

        Public Property SelectedColor As Color
            Get
                Return _selectedColor
            End Get
            Set(value As Color)
                If value = _selectedColor Then Return
                _selectedColor = value
                Invalidate()
                RaiseEvent SelectedColorChanged(Me, New ColorEventArgs(value))
            End Set
        End Property

        ' The dialog opens after the calling Click handler has returned.
        Public Sub PerformDropDown()
            BeginInvoke(New MethodInvoker(AddressOf ChooseColor))
        End Sub

        Private Sub ChooseColor()
            ' Goes straight to the standard ColorDialog. Krypton's colour button instead drops
            ' down a menu of theme, standard and recent colours, and reaches a full colour dialog
            ' only through that menu.
            Using dialog As New ColorDialog With {.Color = SelectedColor}
                If dialog.ShowDialog(Me) = DialogResult.OK Then SelectedColor = dialog.Color
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using brush As New SolidBrush(SelectedColor)
                e.Graphics.FillRectangle(brush, 4, Height - 8, Width - 8, 4)
            End Using
        End Sub
    End Class

    Public Class KryptonLabel
        Inherits Label

        Public ReadOnly Property Values As New KryptonValues(Me)
    End Class

    ''' <summary>The text box itself; TextBox returns it for callers that reach the inner box.</summary>
    Public Class KryptonTextBox
        Inherits TextBox

        Public ReadOnly Property StateCommon As New PaletteState(Me)

        Public ReadOnly Property TextBox As System.Windows.Forms.TextBox
            Get
                ' Returns the control itself. Krypton's KryptonTextBox is a container, and its
                ' TextBox property gives the separate Windows Forms text box inside it.
                Return Me
            End Get
        End Property
    End Class

    Public Class KryptonCheckBox
        Inherits CheckBox

        Public Sub New()
            AutoSize = True
        End Sub

        Public ReadOnly Property Values As New KryptonValues(Me)
        Public Property LabelStyle As LabelStyle
    End Class

    Public Class KryptonRadioButton
        Inherits RadioButton

        Public ReadOnly Property Values As New KryptonValues(Me)
    End Class

    Public Class KryptonTrackBar
        Inherits TrackBar

        Public Property BackStyle As PaletteBackStyle
        Public Property DrawBackground As Boolean
        Public Property TrackBarSize As PaletteTrackBarSize

        ' Without the themed drawing's slim track, tick marks would run into the controls below.
        Public Sub New()
            TickStyle = TickStyle.None
        End Sub
    End Class

    Public Class KryptonComboBox
        Inherits ComboBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class KryptonNumericUpDown
        Inherits NumericUpDown
    End Class

    ''' <summary>A group box whose children sit in its Panel; Values.Heading is the heading.</summary>
    Public Class KryptonGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property Values As New KryptonValues(Me)
        Public ReadOnly Property Panel As New KryptonPanel With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(Panel)
        End Sub

        ''' <summary>The designer sizes the box while its layout is suspended: the Panel follows at once.</summary>
        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            Panel.Bounds = DisplayRectangle
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ButtonSpecHeaderGroup
        Public Property Type As PaletteButtonSpecStyle
        Public Property UniqueName As String
    End Class

    ''' <summary>
    ''' A heading strip (ValuesPrimary.Heading and Image) over a Panel holding the children. A click on
    ''' the strip is the control's own Click; Collapsed leaves only the strip.
    ''' </summary>
    Public Class KryptonHeaderGroup
        Inherits KryptonPanel

        Private Const HeadingHeight As Integer = 22
        Private _collapsed As Boolean
        Public ReadOnly Property ValuesPrimary As New KryptonValues(Me)
        Public ReadOnly Property Panel As New KryptonPanel With {.Dock = DockStyle.Fill}
        Public ReadOnly Property ButtonSpecs As New List(Of ButtonSpecHeaderGroup)
        Public Property HeaderStylePrimary As HeaderStyle
        Public Property HeaderVisibleSecondary As Boolean

        Public Sub New()
            Padding = New Padding(1, HeadingHeight, 1, 1)
            Controls.Add(Panel)
        End Sub

        Public Property Collapsed As Boolean
            Get
                Return _collapsed
            End Get
            Set(value As Boolean)
                _collapsed = value
                Height = GetPreferredSize(Size.Empty).Height
            End Set
        End Property

        ' The height is the strip's, plus the lowest child of the Panel when it is open.
        Public Overrides Function GetPreferredSize(proposedSize As Size) As Size
            Return New Size(Width, If(Collapsed, HeadingHeight, HeadingHeight + ContentHeight(Panel) + 1))
        End Function

        Private Shared Function ContentHeight(parent As Control) As Integer
            Dim bottom As Integer = 0
            For Each child As Control In parent.Controls
                bottom = Math.Max(bottom, If(child.Dock = DockStyle.Fill, ContentHeight(child), child.Bottom + child.Margin.Bottom))
            Next
            Return bottom
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, 0, 0, Width, HeadingHeight)
            If ValuesPrimary.Image IsNot Nothing Then e.Graphics.DrawImage(ValuesPrimary.Image, 3, 3, 16, 16)
            Using bold As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(e.Graphics, Text, bold, New Point(22, 4), SystemColors.ControlLightLight)
            End Using
            e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

    ''' <summary>A context menu; its radio button items are exclusive within it.</summary>
    Public Class KryptonContextMenu
        Inherits ContextMenuStrip
    End Class

    Public Class KryptonContextMenuItemBase
        Inherits ToolStripMenuItem

        Public Property ExtraText As String
    End Class

    Public Class KryptonContextMenuHeading
        Inherits KryptonContextMenuItemBase

        Public Sub New()
            Font = New Font(Font, FontStyle.Bold)
        End Sub
    End Class

    Public Class KryptonContextMenuSeparator
        Inherits KryptonContextMenuItemBase

        ' Drawn as a line across its row.
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height \ 2, Width, Height \ 2)
        End Sub
    End Class

    Public Class KryptonContextMenuRadioButton
        Inherits KryptonContextMenuItemBase

        Protected Overrides Sub OnClick(e As EventArgs)
            Checked = True
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            If Checked AndAlso Owner IsNot Nothing Then
                For Each other As ToolStripItem In Owner.Items
                    If other IsNot Me AndAlso TypeOf other Is KryptonContextMenuRadioButton Then CType(other, KryptonContextMenuRadioButton).Checked = False
                Next
            End If
            MyBase.OnCheckedChanged(e)
        End Sub
    End Class

    Public Class KryptonContextMenuItems
    End Class

    Public Class KryptonTaskDialogCommand
        Inherits Component

        Public Property Text As String
        Public Property Image As Image
        Public Event Execute As EventHandler

        Friend Sub PerformExecute()
            RaiseEvent Execute(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' Each ShowDialog builds a new modal window, so the component works again after Dispose. A command
    ''' button closes it and then raises that command's Execute.
    ''' </summary>
    Public Class KryptonTaskDialog
        Inherits Component

        Public Property WindowTitle As String
        Public Property MainInstruction As String
        Public Property Content As String
        Public Property Icon As MessageBoxIcon
        Public Property CheckboxText As String
        Public Property CheckboxState As Boolean
        Public Property CommonButtons As TaskDialogButtons
        Public ReadOnly Property CommandButtons As New List(Of KryptonTaskDialogCommand)
        Public Property DefaultRadioButton As Object
        Public Property FooterHyperlink As String
        Public Property FooterText As String
        Public Property Tag As Object

        ''' <summary>
        ''' FooterText, FooterHyperlink, DefaultRadioButton and Tag are only kept and never shown or
        ''' used here, whereas Krypton's task dialog shows the footer text and link.
        ''' </summary>
        Public Function ShowDialog(Optional owner As IWin32Window = Nothing) As DialogResult
            Dim chosen As KryptonTaskDialogCommand = Nothing
            Using form As New Form With {.Text = WindowTitle, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False,
                                         .MinimizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent}
                Dim page As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False, .Location = New Point(10, 10)}
                Dim row As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
                Dim check As New CheckBox With {.Text = CheckboxText, .Checked = CheckboxState, .AutoSize = True, .Visible = CheckboxText <> ""}
                Dim picture As New PictureBox With {.Size = New Size(32, 32)}
                ' Only Question and Exclamation get a picture; any other Icon leaves the 32 x 32
                ' box empty, where Krypton shows the matching standard icon.
                Select Case Icon
                    Case MessageBoxIcon.Question : picture.Image = SystemIcons.Question.ToBitmap()
                    Case MessageBoxIcon.Exclamation : picture.Image = SystemIcons.Exclamation.ToBitmap()
                End Select
                page.Controls.Add(picture)
                page.Controls.Add(New Label With {.Text = MainInstruction, .AutoSize = True, .MinimumSize = New Size(360, 0), .MaximumSize = New Size(360, 0), .Font = New Font(form.Font.FontFamily, 11, FontStyle.Bold)})
                page.Controls.Add(New Label With {.Text = Content, .AutoSize = True, .MinimumSize = New Size(360, 0), .MaximumSize = New Size(360, 0)})
                page.Controls.Add(check)
                For Each command As KryptonTaskDialogCommand In CommandButtons
                    Dim button As New Button With {.Text = command.Text, .Image = command.Image, .AutoSize = True, .DialogResult = DialogResult.OK,
                                                   .TextImageRelation = TextImageRelation.ImageBeforeText}
                    AddHandler button.Click, Sub() chosen = command
                    row.Controls.Add(button)
                Next
                If CommonButtons.HasFlag(TaskDialogButtons.Yes) Then row.Controls.Add(New Button With {.Text = "Yes", .DialogResult = DialogResult.Yes})
                If CommonButtons.HasFlag(TaskDialogButtons.No) Then row.Controls.Add(New Button With {.Text = "No", .DialogResult = DialogResult.No})
                page.Controls.Add(row)
                form.Controls.Add(page)
                form.ClientSize = page.PreferredSize + New Size(20, 20)
                Dim result As DialogResult = form.ShowDialog(owner)
                CheckboxState = check.Checked
                If chosen IsNot Nothing Then chosen.PerformExecute()
                Return result
            End Using
        End Function
    End Class

    Public NotInheritable Class KryptonMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            ' Shows the plain Windows Forms message box rather than Krypton's themed window.
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

End Namespace
