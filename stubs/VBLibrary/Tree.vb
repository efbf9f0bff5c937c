' Stand-in for the VB6 migration runtime VBLibrary: the tab control (VB6SSTab) and the tree view
' (VB6TreeView with its 1-based, key-addressable Nodes collection and VB6Node). Built on the
' WinForms TabControl and TreeView; heights are in twips (15 per pixel), node pictures are 1-based
' ImageList positions (0 = none).
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>Tab control whose current tab is Tab (0-based); Click(PreviousTab) is raised when the
    ''' tab changes, by the user or in code.</summary>
    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Single = 15
        Public Shadows Event Click(ByRef PreviousTab As Short)

        Private mInit As Boolean
        Private mPrevious As Integer
        Private mTabMaxWidth As Single

        Public Property HelpContextID As Integer
        ''' <summary>Alignment of the captions (the WinForms tabs centre them).</summary>
        Public Property TabCaptionAlignment As StringAlignment = StringAlignment.Center

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            mPrevious = Math.Max(0, SelectedIndex)
        End Sub

        Public Property Tab As Short
            Get
                Return CShort(Math.Max(0, SelectedIndex))
            End Get
            Set(value As Short)
                If value < 0 OrElse (TabCount > 0 AndAlso value >= TabCount) Then Err.Raise(380, "SSTab", "Invalid property value")
                If TabCount > 0 Then SelectedIndex = value
            End Set
        End Property

        ''' <summary>Largest tab width in twips; 0 lets the tabs size themselves.</summary>
        Public Property TabMaxWidth As Single
            Get
                Return mTabMaxWidth
            End Get
            Set(value As Single)
                ' Setting 0 after a positive width keeps the fixed size mode and the old width, so
                ' the tabs do not go back to sizing themselves. The VB6 SSTab sizes its tabs
                ' automatically at 0.
                mTabMaxWidth = value
                If value > 0 Then
                    SizeMode = TabSizeMode.Fixed
                    ItemSize = New Size(CInt(value / TwipsPerPixel), ItemSize.Height)
                End If
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If mInit OrElse SelectedIndex < 0 OrElse SelectedIndex = mPrevious Then Exit Sub
            Dim previous As Short = CShort(mPrevious)
            mPrevious = SelectedIndex
            RaiseEvent Click(previous)
        End Sub
    End Class

    ''' <summary>One tree node: wraps a TreeNode (whose Tag points back here).</summary>
    Public Class VB6Node
        Private ReadOnly mNode As TreeNode
        Private ReadOnly mOwner As VB6Nodes
        Private ReadOnly mKey As String
        Private mExpanded As Boolean
        Private mImage As Object = 0
        Private mSelectedImage As Object = 0

        Friend Sub New(ByVal owner As VB6Nodes, ByVal key As String, ByVal text As String)
            mOwner = owner
            mKey = key
            mNode = New TreeNode(text)
            mNode.Tag = Me
        End Sub

        Friend ReadOnly Property TreeNode As TreeNode
            Get
                Return mNode
            End Get
        End Property

        Friend ReadOnly Property IsExpandedFlag As Boolean
            Get
                Return mExpanded
            End Get
        End Property

        Friend Shared Function FromTreeNode(ByVal node As TreeNode) As VB6Node
            If node Is Nothing Then Return Nothing
            Return TryCast(node.Tag, VB6Node)
        End Function

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        Public Property Text As String
            Get
                Return mNode.Text
            End Get
            Set(value As String)
                mNode.Text = value
            End Set
        End Property

        Public Property Tag As Object

        ''' <summary>Position in the Nodes collection (1-based, order of addition).</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return mOwner.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Nothing for a top-level node.</summary>
        Public ReadOnly Property Parent As VB6Node
            Get
                Return FromTreeNode(mNode.Parent)
            End Get
        End Property

        Public ReadOnly Property Children As Integer
            Get
                Return mNode.Nodes.Count
            End Get
        End Property

        Public ReadOnly Property Child As VB6Node
            Get
                Return FromTreeNode(mNode.FirstNode)
            End Get
        End Property

        Public ReadOnly Property [Next] As VB6Node
            Get
                Return FromTreeNode(mNode.NextNode)
            End Get
        End Property

        ''' <summary>Also remembered for a node without children yet: the children added later
        ''' are shown.</summary>
        Public Property Expanded As Boolean
            Get
                ' Expanded reports the last value set in code. A node the user opens or closes
                ' with the mouse or keyboard keeps its old value here, whereas VB6's Expanded
                ' follows the node's real state.
                Return mExpanded
            End Get
            Set(value As Boolean)
                mExpanded = value
                If value Then mNode.Expand() Else mNode.Collapse()
            End Set
        End Property

        ''' <summary>1-based position in the tree's ImageList (or an image key); 0 = none.</summary>
        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(value As Object)
                mImage = value
                SetPicture(value, False)
                If IsNothingOrZero(mSelectedImage) Then SetPicture(value, True)
            End Set
        End Property

        Public Property SelectedImage As Object
            Get
                Return mSelectedImage
            End Get
            Set(value As Object)
                mSelectedImage = value
                SetPicture(If(IsNothingOrZero(value), mImage, value), True)
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return mNode.TreeView IsNot Nothing AndAlso mNode.TreeView.SelectedNode Is mNode
            End Get
            Set(value As Boolean)
                If mNode.TreeView Is Nothing Then Exit Property
                If value Then
                    mNode.TreeView.SelectedNode = mNode
                ElseIf mNode.TreeView.SelectedNode Is mNode Then
                    mNode.TreeView.SelectedNode = Nothing
                End If
            End Set
        End Property

        Public Sub EnsureVisible()
            mNode.EnsureVisible()
        End Sub

        Private Shared Function IsNothingOrZero(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse (TypeOf v IsNot String AndAlso CInt(v) = 0) OrElse (TypeOf v Is String AndAlso CStr(v) = "")
        End Function

        Private Sub SetPicture(ByVal value As Object, ByVal selected As Boolean)
            If TypeOf value Is String AndAlso Not IsNumeric(value) Then
                If selected Then mNode.SelectedImageKey = CStr(value) Else mNode.ImageKey = CStr(value)
                Exit Sub
            End If
            Dim n As Integer = If(value Is Nothing, 0, CInt(value))
            If selected Then mNode.SelectedImageIndex = n - 1 Else mNode.ImageIndex = n - 1
        End Sub
    End Class

    ''' <summary>TreeView.Nodes: 1-based in order of addition, or by key.</summary>
    Public Class VB6Nodes
        Implements IEnumerable

        ' Relationship values of Add.
        Private Const tvwFirst As Integer = 0, tvwLast As Integer = 1, tvwNext As Integer = 2, tvwPrevious As Integer = 3, tvwChild As Integer = 4

        Private ReadOnly mTree As VB6TreeView
        Private ReadOnly mList As New List(Of VB6Node)
        Private ReadOnly mKeys As New Dictionary(Of String, VB6Node)(StringComparer.Ordinal)

        Friend Sub New(ByVal tree As VB6TreeView)
            mTree = tree
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Friend Function IndexOf(ByVal node As VB6Node) As Integer
            Return mList.IndexOf(node) + 1
        End Function

        ''' <summary>Nodes(n) with n from 1, Nodes("key"), or a VB6Node itself.</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As VB6Node
            Get
                If TypeOf index Is VB6Node Then Return DirectCast(index, VB6Node)
                If TypeOf index Is String Then
                    Dim found As VB6Node = Nothing
                    If mKeys.TryGetValue(CStr(index), found) Then Return found
                    Err.Raise(35601, "Nodes", "Element not found")
                End If
                Dim n As Integer = CInt(index)
                If n < 1 OrElse n > mList.Count Then Err.Raise(35600, "Nodes", "Index out of bounds")
                Return mList(n - 1)
            End Get
        End Property

        ''' <summary>Adds a node placed by Relationship (0 first, 1 last, 2 next, 3 previous,
        ''' 4 child) against Relative; with no Relative it goes last at the top level.</summary>
        Public Function Add(Optional ByVal Relative As Object = Nothing, Optional ByVal Relationship As Object = Nothing,
                            Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing,
                            Optional ByVal Image As Object = Nothing, Optional ByVal SelectedImage As Object = Nothing) As VB6Node
            Dim k As String = If(Key Is Nothing, "", CStr(Key))
            If k <> "" AndAlso mKeys.ContainsKey(k) Then Err.Raise(35602, "Nodes", "Key is not unique in collection")

            Dim rel As VB6Node = Nothing
            If Relative IsNot Nothing AndAlso Not (TypeOf Relative Is String AndAlso CStr(Relative) = "") Then rel = Item(Relative)
            Dim how As Integer = If(Relationship Is Nothing, tvwNext, CInt(Relationship))

            Dim node As New VB6Node(Me, k, If(Text Is Nothing, "", CStr(Text)))
            Dim siblings As TreeNodeCollection
            Dim position As Integer
            If rel Is Nothing Then
                siblings = mTree.TreeNodes
                position = siblings.Count
            ElseIf how = tvwChild Then
                siblings = rel.TreeNode.Nodes
                position = siblings.Count
            Else
                siblings = If(rel.TreeNode.Parent Is Nothing, mTree.TreeNodes, rel.TreeNode.Parent.Nodes)
                Select Case how
                    Case tvwFirst : position = 0
                    Case tvwLast : position = siblings.Count
                    Case tvwPrevious : position = rel.TreeNode.Index
                    Case Else : position = rel.TreeNode.Index + 1
                End Select
            End If
            siblings.Insert(position, node.TreeNode)
            Dim parent As VB6Node = node.Parent
            If parent IsNot Nothing AndAlso parent.IsExpandedFlag Then parent.TreeNode.Expand()

            mList.Add(node)
            If k <> "" Then mKeys.Add(k, node)
            If Image IsNot Nothing Then node.Image = Image
            If SelectedImage IsNot Nothing Then node.SelectedImage = SelectedImage
            Return node
        End Function

        ''' <summary>
        ''' Nodes has Add and Clear here but no Remove. The VB6 Nodes collection also removes single
        ''' nodes by index or key.
        ''' </summary>
        Public Sub Clear()
            mTree.TreeNodes.Clear()
            mList.Clear()
            mKeys.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function
    End Class

    ''' <summary>Tree view with VB6 nodes; NodeClick is raised when the user picks a node.</summary>
    Public Class VB6TreeView
        Inherits TreeView

        Private Const TwipsPerPixel As Single = 15
        Public Event NodeClick(ByVal Node As VB6Node)
        Public Event DblClick()

        Private ReadOnly mNodes As VB6Nodes
        Private mImageList As Object
        Private mStyle As MSComctlLib.TreeStyleConstants = CType(7, MSComctlLib.TreeStyleConstants)
        ''' <summary>
        ''' The field starts at 0 (tvwAutomatic), but the base TreeView keeps its own default of no
        ''' label editing until LabelEdit is set. VB6 lets the user edit labels by default.
        ''' </summary>
        Private mLabelEdit As MSComctlLib.LabelEditConstants
        Private mIndentation As Single

        Public Sub New()
            mNodes = New VB6Nodes(Me)
        End Sub

        Public Property HelpContextID As Integer

        Public Shadows ReadOnly Property Nodes As VB6Nodes
            Get
                Return mNodes
            End Get
        End Property

        Friend ReadOnly Property TreeNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return VB6Node.FromTreeNode(SelectedNode)
            End Get
            Set(value As VB6Node)
                SelectedNode = If(value Is Nothing, Nothing, value.TreeNode)
            End Set
        End Property

        ''' <summary>A VB6ImageList (or a WinForms ImageList) for the node pictures.</summary>
        Public Shadows Property ImageList As Object
            Get
                Return mImageList
            End Get
            Set(value As Object)
                mImageList = value
                ApplyStyle()
            End Set
        End Property

        ''' <summary>tvwAutomatic (0) lets the user edit labels; tvwManual (1) does not.</summary>
        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                Return mLabelEdit
            End Get
            Set(value As MSComctlLib.LabelEditConstants)
                mLabelEdit = value
                MyBase.LabelEdit = (CInt(value) = 0)
            End Set
        End Property

        ''' <summary>0..7: bit 1 pictures, bit 2 plus/minus, bit 4 tree lines (VB6 TreeStyleConstants).</summary>
        Public Property Style As MSComctlLib.TreeStyleConstants
            Get
                Return mStyle
            End Get
            Set(value As MSComctlLib.TreeStyleConstants)
                mStyle = value
                ApplyStyle()
            End Set
        End Property

        ''' <summary>Indentation in twips; the control keeps a minimum of 19 pixels.</summary>
        Public Property Indentation As Single
            Get
                Return mIndentation
            End Get
            Set(value As Single)
                mIndentation = value
                Indent = Math.Max(19, CInt(value / TwipsPerPixel))
            End Set
        End Property

        ''' <summary>Height in twips.</summary>
        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * CInt(TwipsPerPixel)
            End Get
            Set(value As Integer)
                MyBase.Height = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Private Sub ApplyStyle()
            Dim s As Integer = CInt(mStyle)
            ShowLines = (s And 4) <> 0
            ShowPlusMinus = (s And 2) <> 0
            MyBase.ImageList = If((s And 1) <> 0, VB6ImageList.Resolve(mImageList), Nothing)
        End Sub

        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            If e.Button <> MouseButtons.Left OrElse e.Node Is Nothing Then Exit Sub
            Dim hit As TreeViewHitTestInfo = HitTest(e.Location)
            If hit IsNot Nothing AndAlso hit.Location = TreeViewHitTestLocations.PlusMinus Then Exit Sub
            If SelectedNode IsNot e.Node Then SelectedNode = e.Node
            Dim n As VB6Node = VB6Node.FromTreeNode(e.Node)
            If n IsNot Nothing Then RaiseEvent NodeClick(n)
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If e.Action <> TreeViewAction.ByKeyboard Then Exit Sub
            Dim n As VB6Node = VB6Node.FromTreeNode(e.Node)
            If n IsNot Nothing Then RaiseEvent NodeClick(n)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            RaiseEvent DblClick()
        End Sub
    End Class

End Namespace
