' Stand-in for the VB6 migration runtime VBLibrary: toolbar, toolbar button, image list and status
' bar. VB6Toolbar and VB6StatusBar are small placeholder controls that drive the real ToolStrip /
' StatusStrip the designer creates; VB6ImageList wraps a WinForms ImageList. VB6 properties of the
' strip items are carried in their Tag as "Name" & vbCr & "Value" & vbLf pairs ("Key", "Style",
' "AutoSize", "MinWidth"). Buttons and Panels are 1-based; toolbar separators are counted.
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>Reads the Name/Value pairs stored in a strip item's Tag.</summary>
    Friend NotInheritable Class VB6ItemTag
        Public Shared Function Value(ByVal tag As Object, ByVal name As String) As String
            If tag Is Nothing Then Return ""
            For Each pair As String In CStr(tag).Split(ChrW(10))
                Dim p As Integer = pair.IndexOf(ChrW(13))
                If p > 0 AndAlso String.Equals(pair.Substring(0, p), name, StringComparison.OrdinalIgnoreCase) Then
                    Return pair.Substring(p + 1)
                End If
            Next
            Return ""
        End Function
    End Class

    ''' <summary>A toolbar button. Without a strip item behind it the properties are plain values;
    ''' with one they act on that item.</summary>
    Public Class VB6Button
        Private ReadOnly mItem As ToolStripItem
        Private mKey As String
        Private mStyle As Integer = -1
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Private mCaption As String = ""
        Private mToolTipText As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal item As ToolStripItem)
            mItem = item
        End Sub

        ''' <summary>The strip item behind the button (Nothing for a free-standing button).</summary>
        Public ReadOnly Property Item As ToolStripItem
            Get
                Return mItem
            End Get
        End Property

        Public Property Key As String
            Get
                If mKey IsNot Nothing Then Return mKey
                If mItem IsNot Nothing Then Return VB6ItemTag.Value(mItem.Tag, "Key")
                Return ""
            End Get
            Set(value As String)
                ' The new key is kept on this wrapper only, and no duplicate check is made. VB6
                ' raises error 35602 when another button already has that key.
                mKey = value
            End Set
        End Property

        ''' <summary>VB6 button style: 0 normal, 3 separator.</summary>
        Public Property Style As Integer
            Get
                If mStyle >= 0 Then Return mStyle
                If mItem Is Nothing Then Return 0
                If TypeOf mItem Is ToolStripSeparator Then Return 3
                Return CInt(Val(VB6ItemTag.Value(mItem.Tag, "Style")))
            End Get
            Set(value As Integer)
                ' Setting Style only records the number for the getter, and the strip item keeps
                ' its look. In VB6, setting a button's Style to 3 turns it into a separator.
                mStyle = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return If(mItem Is Nothing, mEnabled, mItem.Enabled)
            End Get
            Set(value As Boolean)
                If mItem Is Nothing Then mEnabled = value Else mItem.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return If(mItem Is Nothing, mVisible, mItem.Available)
            End Get
            Set(value As Boolean)
                If mItem Is Nothing Then mVisible = value Else mItem.Visible = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return If(mItem Is Nothing, mCaption, mItem.Text)
            End Get
            Set(value As String)
                If mItem Is Nothing Then mCaption = value Else mItem.Text = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return If(mItem Is Nothing, mToolTipText, mItem.ToolTipText)
            End Get
            Set(value As String)
                If mItem Is Nothing Then mToolTipText = value Else mItem.ToolTipText = value
            End Set
        End Property
    End Class

    ''' <summary>Toolbar.Buttons: 1-based over every strip item (separators too), or by key.</summary>
    Public Class VB6Buttons
        Implements IEnumerable

        Private ReadOnly mOwner As VB6Toolbar
        Private ReadOnly mWrappers As New Dictionary(Of ToolStripItem, VB6Button)

        Friend Sub New(ByVal owner As VB6Toolbar)
            mOwner = owner
        End Sub

        Private Function Items() As ToolStripItemCollection
            If mOwner.ToolStrip Is Nothing Then Return Nothing
            Return mOwner.ToolStrip.Items
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Dim list As ToolStripItemCollection = Items()
                Return If(list Is Nothing, 0, list.Count)
            End Get
        End Property

        Friend Function Wrap(ByVal item As ToolStripItem) As VB6Button
            Dim b As VB6Button = Nothing
            If Not mWrappers.TryGetValue(item, b) Then
                b = New VB6Button(item)
                mWrappers(item) = b
            End If
            Return b
        End Function

        ''' <summary>Buttons(n) with n from 1, or Buttons("KEY").</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As VB6Button
            Get
                If TypeOf index Is String Then
                    For i As Integer = 0 To Count - 1
                        Dim b As VB6Button = Wrap(Items()(i))
                        If b.Key = CStr(index) Then Return b
                    Next
                    Err.Raise(35601, "Buttons", "Element not found")
                End If
                Dim n As Integer = CInt(index)
                If n < 1 OrElse n > Count Then Err.Raise(35600, "Buttons", "Index out of bounds")
                Return Wrap(Items()(n - 1))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim all As New List(Of VB6Button)
            For i As Integer = 1 To Count
                all.Add(Item(i))
            Next
            Return all.GetEnumerator()
        End Function
    End Class

    ''' <summary>Placeholder control (2x2) driving the designer's ToolStrip.</summary>
    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Single = 15
        Public Event ButtonClick(ByVal Button As VB6Button)

        Private mStrip As ToolStrip
        Private mImageList As Object
        Private mButtonHeight As Single
        Private mButtonWidth As Single
        Private ReadOnly mButtons As VB6Buttons
        Private ReadOnly mHooked As New HashSet(Of ToolStripItem)

        Public Sub New()
            mButtons = New VB6Buttons(Me)
            TabStop = False
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Apply()
        End Sub

        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                If mStrip IsNot Nothing Then RemoveHandler mStrip.ItemAdded, AddressOf Strip_ItemAdded
                mStrip = value
                If mStrip IsNot Nothing Then
                    AddHandler mStrip.ItemAdded, AddressOf Strip_ItemAdded
                    For Each it As ToolStripItem In mStrip.Items
                        Hook(it)
                    Next
                End If
                Apply()
            End Set
        End Property

        Public ReadOnly Property Buttons As VB6Buttons
            Get
                Return mButtons
            End Get
        End Property

        ''' <summary>A VB6ImageList (or a WinForms ImageList) for the button pictures.</summary>
        Public Property ImageList As Object
            Get
                Return mImageList
            End Get
            Set(value As Object)
                mImageList = value
                Apply()
            End Set
        End Property

        ''' <summary>Button height in twips.</summary>
        Public Property ButtonHeight As Single
            Get
                Return mButtonHeight
            End Get
            Set(value As Single)
                mButtonHeight = value
                Apply()
            End Set
        End Property

        ''' <summary>Button width in twips.</summary>
        Public Property ButtonWidth As Single
            Get
                Return mButtonWidth
            End Get
            Set(value As Single)
                mButtonWidth = value
                Apply()
            End Set
        End Property

        Private Sub Apply()
            If mStrip Is Nothing Then Exit Sub
            Dim images As ImageList = VB6ImageList.Resolve(mImageList)
            If images IsNot Nothing Then mStrip.ImageList = images
            For Each it As ToolStripItem In mStrip.Items
                If TypeOf it Is ToolStripSeparator OrElse it.AutoSize Then Continue For
                Dim w As Integer = If(mButtonWidth > 0, CInt(mButtonWidth / TwipsPerPixel), it.Width)
                Dim h As Integer = If(mButtonHeight > 0, CInt(mButtonHeight / TwipsPerPixel), it.Height)
                it.Size = New Size(w, h)
            Next
        End Sub

        ' Each button's own Click is used (raised by the mouse and by PerformClick alike).
        Private Sub Strip_ItemAdded(sender As Object, e As ToolStripItemEventArgs)
            Hook(e.Item)
        End Sub

        Private Sub Hook(ByVal item As ToolStripItem)
            If Not TypeOf item Is ToolStripButton OrElse mHooked.Contains(item) Then Exit Sub
            mHooked.Add(item)
            AddHandler item.Click, AddressOf Item_Click
        End Sub

        Private Sub Item_Click(sender As Object, e As EventArgs)
            If mStrip Is Nothing OrElse Not mStrip.Items.Contains(DirectCast(sender, ToolStripItem)) Then Exit Sub
            RaiseEvent ButtonClick(mButtons.Wrap(DirectCast(sender, ToolStripItem)))
        End Sub
    End Class

    ''' <summary>Component holding the designer's ImageList.</summary>
    Public Class VB6ImageList
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property ImageList As ImageList
        ''' <summary>Colour treated as transparent in the pictures (VB6 default light grey).</summary>
        Public Property MaskColor As Color = Color.Silver
        Public Property Name As String = ""
        Public Property Name6 As String = ""
        Public Property ParentForm As Form

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The WinForms ImageList behind a VB6ImageList, an ImageList, or Nothing.</summary>
        Friend Shared Function Resolve(ByVal value As Object) As ImageList
            If TypeOf value Is VB6ImageList Then Return DirectCast(value, VB6ImageList).ImageList
            Return TryCast(value, ImageList)
        End Function
    End Class

    ''' <summary>One status bar panel: acts on its ToolStripStatusLabel.</summary>
    Public Class VB6StatusPanel
        Private ReadOnly mItem As ToolStripItem

        Friend Sub New(ByVal item As ToolStripItem)
            mItem = item
        End Sub

        Public Property Text As String
            Get
                Return mItem.Text
            End Get
            Set(value As String)
                mItem.Text = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return mItem.ToolTipText
            End Get
            Set(value As String)
                mItem.ToolTipText = value
            End Set
        End Property
    End Class

    ''' <summary>StatusBar.Panels: 1-based over the StatusStrip's items.</summary>
    Public Class VB6StatusPanels
        Private ReadOnly mOwner As VB6StatusBar

        Friend Sub New(ByVal owner As VB6StatusBar)
            mOwner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return If(mOwner.StatusStrip Is Nothing, 0, mOwner.StatusStrip.Items.Count)
            End Get
        End Property

        ''' <summary>
        ''' Panels accepts only a number here. The VB6 Panels collection also accepts a panel's key
        ''' string.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As VB6StatusPanel
            Get
                If index < 1 OrElse index > Count Then Err.Raise(35600, "Panels", "Index out of bounds")
                Return New VB6StatusPanel(mOwner.StatusStrip.Items(index - 1))
            End Get
        End Property
    End Class

    ''' <summary>Placeholder control (2x2) driving the designer's StatusStrip.</summary>
    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15
        Private mStrip As StatusStrip
        Private ReadOnly mPanels As VB6StatusPanels

        Public Sub New()
            mPanels = New VB6StatusPanels(Me)
            TabStop = False
            SetStyle(ControlStyles.Selectable, False)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The panel Tags are set after StatusStrip, so they are applied here.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyPanelTags()
        End Sub

        Public Property StatusStrip As StatusStrip
            Get
                Return mStrip
            End Get
            Set(value As StatusStrip)
                mStrip = value
                ApplyPanelTags()
            End Set
        End Property

        Public ReadOnly Property Panels As VB6StatusPanels
            Get
                Return mPanels
            End Get
        End Property

        ''' <summary>"AutoSize" 1 = the panel takes the free width (spring), 2 = fits its text;
        ''' "MinWidth" (twips) is the smallest width of a fixed panel.</summary>
        Private Sub ApplyPanelTags()
            If mStrip Is Nothing Then Exit Sub
            For Each it As ToolStripItem In mStrip.Items
                Dim label As ToolStripStatusLabel = TryCast(it, ToolStripStatusLabel)
                If label Is Nothing Then Continue For
                Select Case VB6ItemTag.Value(label.Tag, "AutoSize")
                    Case "1" : label.Spring = True
                    Case "2" : label.AutoSize = True
                End Select
                Dim minWidth As Integer = CInt(Val(VB6ItemTag.Value(label.Tag, "MinWidth")) / TwipsPerPixel)
                If Not label.Spring AndAlso Not label.AutoSize AndAlso label.Width < minWidth Then
                    label.Width = minWidth
                End If
            Next
        End Sub
    End Class

End Namespace
