' Stand-in for the VB6 migration runtime VBLibrary: VB6ControlArray(Of T), a VB6 control array.
' An element's index is the number at the end of its Name ("mnuArqOpc_006" is element 6), as in
' the VB6 form, not its position in the list given to the constructor.

Imports System.Linq
Imports System.Reflection

Namespace VBLibrary

    ' Lets VB6Form enumerate (index, element) of any control array without knowing T.
    Friend Interface IVB6ControlArray
        Function Elements() As IEnumerable(Of KeyValuePair(Of Integer, Object))
    End Interface

    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T), IVB6ControlArray

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)

        Public Sub New(ByVal controls As T())
            Dim position As Integer = 0
            For Each c As T In controls
                Dim idx As Integer = IndexFromName(NameOf6(c), position)
                mItems(idx) = c
                position += 1
            Next
        End Sub

        ' The element with VB6 index Index; a missing index raises error 340 as in VB6.
        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Dim c As T = Nothing
                If Not mItems.TryGetValue(Index, c) Then
                    Err.Raise(340, "VB6ControlArray", "Control array element '" & Index & "' doesn't exist")
                End If
                Return c
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Function LBound() As Short
            If mItems.Count = 0 Then Return 0
            Return CShort(mItems.Keys.First())
        End Function

        Public Function UBound() As Short
            If mItems.Count = 0 Then Return -1
            Return CShort(mItems.Keys.Last())
        End Function

        ' The VB6 index of an element of this array (-1 when it is not one).
        Public Function GetIndex(ByVal control As T) As Short
            For Each kv In mItems
                If Object.ReferenceEquals(kv.Value, control) Then Return CShort(kv.Key)
            Next
            Return -1
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Private Function Elements() As IEnumerable(Of KeyValuePair(Of Integer, Object)) Implements IVB6ControlArray.Elements
            Return mItems.Select(Function(kv) New KeyValuePair(Of Integer, Object)(kv.Key, kv.Value)).ToList()
        End Function

        ' "cmdPList_002" -> 2; a name without a number suffix keeps its list position.
        Friend Shared Function IndexFromName(ByVal name As String, ByVal fallback As Integer) As Integer
            If String.IsNullOrEmpty(name) Then Return fallback
            Dim p As Integer = name.LastIndexOf("_"c)
            Dim n As Integer
            If p >= 0 AndAlso p < name.Length - 1 AndAlso Integer.TryParse(name.Substring(p + 1), n) Then Return n
            Return fallback
        End Function

        Private Shared Function NameOf6(ByVal c As Object) As String
            If c Is Nothing Then Return Nothing
            If TypeOf c Is Control Then Return DirectCast(c, Control).Name
            If TypeOf c Is ToolStripItem Then Return DirectCast(c, ToolStripItem).Name
            Dim p As PropertyInfo = c.GetType().GetProperty("Name", GetType(String))
            If p Is Nothing Then Return Nothing
            Return CStr(p.GetValue(c, Nothing))
        End Function
    End Class

End Namespace
