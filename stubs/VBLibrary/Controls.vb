' Stand-in for the VB6 migration runtime VBLibrary: the simple controls (Label, TextBox, OptionButton,
' CommandButton, CheckBox, Frame, PictureBox, Menu, MainMenu) as WinForms controls with the VB6
' members the program uses. Geometry that the program reads or sets in code is in twips (15 per pixel).
Imports System.ComponentModel

Namespace VBLibrary

    Friend Module VB6ControlSupport
        Friend Const TwipsPerPixel As Integer = 15

        ' VB6 SetFocus: focus now when the control can take it; otherwise make it the control that
        ' gets focus when its form is shown.
        Friend Sub SetFocusOn(c As Control)
            If c.CanFocus Then
                c.Focus()
            Else
                c.Select()
            End If
        End Sub

        ' VB6 Shift argument of KeyDown: 1 Shift, 2 Ctrl, 4 Alt.
        Friend Function ShiftMask(e As KeyEventArgs) As Short
            Return CShort(If(e.Shift, 1, 0) + If(e.Control, 2, 0) + If(e.Alt, 4, 0))
        End Function
    End Module

    Public Class VB6Label
        Inherits Label

        Private _backStyle As VB6BackStyleConstants = CType(1, VB6BackStyleConstants)
        Private _opaqueColor As Color = Color.Empty
        Private _border As VB6BorderStyleConstants = CType(0, VB6BorderStyleConstants)
        Private _appearance As VB6AppearanceConstants = CType(1, VB6AppearanceConstants)

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' Transparent lets the container show through; any other value paints BackColor.
        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return _backStyle
            End Get
            Set(value As VB6BackStyleConstants)
                _backStyle = value
                ApplyBack()
            End Set
        End Property

        ' The color painted (Transparent while BackStyle is transparent); a color set meanwhile is
        ' kept for when the label turns opaque.
        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(value As Color)
                _opaqueColor = value
                ApplyBack()
            End Set
        End Property

        Private Sub ApplyBack()
            If _backStyle = VB6BackStyleConstants.vbTransparent Then
                MyBase.BackColor = Color.Transparent
            ElseIf Not _opaqueColor.IsEmpty Then
                MyBase.BackColor = _opaqueColor
            End If
        End Sub

        ' 0 = none, any other value = a single border (sunken when Appearance is 3D, as in VB6).
        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return _border
            End Get
            Set(value As VB6BorderStyleConstants)
                _border = value
                ApplyBorder()
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants
            Get
                Return _appearance
            End Get
            Set(value As VB6AppearanceConstants)
                _appearance = value
                ApplyBorder()
            End Set
        End Property

        Private Sub ApplyBorder()
            If CInt(_border) = 0 Then
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
            ElseIf _appearance = VB6AppearanceConstants.vbFlat Then
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
        End Sub
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        ' Raised on every change of Text, typed or set in code.
        Public Event Change()
        ' VB6 signatures: setting KeyAscii to 0 swallows the key, another value replaces it.
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        ' KeyCode 0 marks the key as handled; Shift is 1 Shift + 2 Ctrl + 4 Alt.
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim keyAscii As Short = CShort(AscW(e.KeyChar) And &H7FFF)
            Dim original As Short = keyAscii
            RaiseEvent KeyPress(keyAscii)
            If keyAscii = 0 Then
                e.Handled = True
            ElseIf keyAscii <> original Then
                e.KeyChar = ChrW(keyAscii)
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            Dim keyCode As Short = CShort(CInt(e.KeyCode) And &H7FFF)
            Dim shift As Short = ShiftMask(e)
            RaiseEvent KeyDown(keyCode, shift)
            If keyCode = 0 Then e.Handled = True
            MyBase.OnKeyDown(e)
        End Sub

        Public Sub SetFocus()
            SetFocusOn(Me)
        End Sub

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = Math.Max(0, Math.Min(value, TextLength))
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = Math.Max(0, Math.Min(value, TextLength - SelectionStart))
            End Set
        End Property

        Public Property PasswordChar_ As Char
            Get
                Return PasswordChar
            End Get
            Set(value As Char)
                PasswordChar = value
            End Set
        End Property

        ' VB6 values match WinForms: 0 none, 1 horizontal, 2 vertical, 3 both.
        Public Shadows Property ScrollBars As VBRUN.ScrollBarConstants
            Get
                Return CType(CInt(MyBase.ScrollBars), VBRUN.ScrollBarConstants)
            End Get
            Set(value As VBRUN.ScrollBarConstants)
                MyBase.ScrollBars = CType(CInt(value), System.Windows.Forms.ScrollBars)
            End Set
        End Property

        ' Twips.
        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = CInt(value / TwipsPerPixel)
            End Set
        End Property
    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' As in VB6, setting Value to True in code selects the button and raises Click when it was
        ' not selected before. A user's click raises Click through RadioButton itself.
        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                If value Then
                    If Not Checked Then
                        Checked = True
                        OnClick(EventArgs.Empty)
                    End If
                Else
                    Checked = False
                End If
            End Set
        End Property
    End Class

    Public Class VB6CommandButton
        Inherits Button

        Private _picture As Image
        Private _disabledPicture As Image
        Private _style As VBRUN.ButtonConstants = CType(0, VBRUN.ButtonConstants)

        Public Property HelpContextID As Integer

        ' As in VB6, the pictures are shown only when Style is graphical; DisabledPicture replaces
        ' Picture while the button is disabled.
        Public Property Picture As Image
            Get
                Return _picture
            End Get
            Set(value As Image)
                _picture = value
                ApplyPicture()
            End Set
        End Property

        Public Property DisabledPicture As Image
            Get
                Return _disabledPicture
            End Get
            Set(value As Image)
                _disabledPicture = value
                ApplyPicture()
            End Set
        End Property

        Public Property Style As VBRUN.ButtonConstants
            Get
                Return _style
            End Get
            Set(value As VBRUN.ButtonConstants)
                _style = value
                ApplyPicture()
            End Set
        End Property

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            ApplyPicture()
        End Sub

        Private Sub ApplyPicture()
            If CInt(_style) = 0 Then
                Image = Nothing
            ElseIf Not Enabled AndAlso _disabledPicture IsNot Nothing Then
                Image = _disabledPicture
            Else
                Image = _picture
            End If
            TextImageRelation = If(Image IsNot Nothing AndAlso Text <> "", TextImageRelation.ImageAboveText, TextImageRelation.Overlay)
        End Sub

        Public Sub SetFocus()
            SetFocusOn(Me)
        End Sub
    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        ' 0 unchecked, 1 checked, 2 grayed. Setting a different value in code raises Click, as VB6 does.
        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(value As Short)
                Dim newState As CheckState = CType(CInt(value), CheckState)
                If newState = CheckState Then Return
                CheckState = newState
                Dim auto As Boolean = AutoCheck
                AutoCheck = False
                Try
                    OnClick(EventArgs.Empty)
                Finally
                    AutoCheck = auto
                End Try
            End Set
        End Property
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class VB6PictureBox
        Inherits Panel
        Implements ISupportInitialize

        Private _border As VB6BorderStyleConstants = CType(0, VB6BorderStyleConstants)

        Public Property AutoRedraw As Boolean

        ' 0 = none, any other value = a single border.
        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return _border
            End Get
            Set(value As VB6BorderStyleConstants)
                _border = value
                MyBase.BorderStyle = If(CInt(value) = 0, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ' Twips.
        Public Shadows Property Width As Integer
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Width = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(False)
        End Sub
    End Class

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property HelpContextID As Integer

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ' The value last set, as VB6 reports it (a WinForms item reads False while its menu is closed).
        Public Shadows Property Visible As Boolean
            Get
                Return Available
            End Get
            Set(value As Boolean)
                MyBase.Visible = value
            End Set
        End Property
    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

End Namespace
