' Stand-in for the VB6 migration runtime VBLibrary: the list controls (ComboBox, ListBox with check
' boxes, masked edit box) as WinForms controls with the VB6 list API the program uses. Indexes are
' 0-based and -1 means no item.
Namespace VBLibrary

    Friend Module VB6ListSupport
        ' ItemDataValues as the designers write it: entries "text\rdata", several separated by "\n",
        ' with a space written "\ " and a backslash "\\".
        Friend Function ParseItemDataValues(s As String) As List(Of KeyValuePair(Of String, Integer))
            Dim result As New List(Of KeyValuePair(Of String, Integer))
            If String.IsNullOrEmpty(s) Then Return result
            For Each entry As String In s.Replace(vbCrLf, "\n").Replace(vbLf, "\n").Replace(vbCr, "\r").Split(New String() {"\n"}, StringSplitOptions.RemoveEmptyEntries)
                Dim text As String = entry
                Dim data As Integer = 0
                Dim cut As Integer = entry.LastIndexOf("\r")
                If cut >= 0 Then
                    text = entry.Substring(0, cut)
                    Integer.TryParse(entry.Substring(cut + 2), data)
                End If
                text = text.Replace("\\", ChrW(0)).Replace("\ ", " ").Replace(ChrW(0), "\")
                result.Add(New KeyValuePair(Of String, Integer)(text, data))
            Next
            Return result
        End Function
    End Module

    Public Class VB6ComboBox
        Inherits ComboBox

        ' ItemData of each item, kept in step with Items (also when Sorted places an item).
        Private ReadOnly _data As New List(Of Integer)
        Private _newIndex As Integer = -1
        Private _quiet As Boolean
        Private _itemDataValues As String = ""

        ' VB6 Click: raised whenever the selected item changes, by the user or by ListIndex in code.
        Public Shadows Event Click As EventHandler

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not _quiet Then RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ' Index < 0 (or left out) appends; the position the item took is kept in NewIndex.
        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            _quiet = True
            Try
                If Index < 0 OrElse Index >= Items.Count Then
                    _newIndex = Items.Add(Item)
                Else
                    Items.Insert(Index, Item)
                    _newIndex = Index
                End If
                _data.Insert(Math.Min(_newIndex, _data.Count), 0)
            Finally
                _quiet = False
            End Try
        End Sub

        Public Sub Clear()
            _quiet = True
            Try
                Items.Clear()
                _data.Clear()
                _newIndex = -1
            Finally
                _quiet = False
            End Try
        End Sub

        Public ReadOnly Property List(Index As Integer) As String
            Get
                Return GetItemText(Items(Index))
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return _newIndex
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                If Index < 0 OrElse Index >= Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return If(Index < _data.Count, _data(Index), 0)
            End Get
            Set(value As Integer)
                If Index < 0 OrElse Index >= Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                While _data.Count < Items.Count
                    _data.Add(0)
                End While
                _data(Index) = value
            End Set
        End Property

        ' The designer's item list (see ParseItemDataValues).
        Public Property ItemDataValues As String
            Get
                Return _itemDataValues
            End Get
            Set(value As String)
                _itemDataValues = If(value, "")
                Clear()
                For Each pair In ParseItemDataValues(_itemDataValues)
                    AddItem(pair.Key)
                    ItemData(_newIndex) = pair.Value
                Next
            End Set
        End Property

        ' 0 drop-down combo, 1 simple combo, 2 drop-down list.
        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Select Case DropDownStyle
                    Case ComboBoxStyle.Simple : Return CType(1, VBRUN.ComboBoxConstants)
                    Case ComboBoxStyle.DropDownList : Return CType(2, VBRUN.ComboBoxConstants)
                    Case Else : Return CType(0, VBRUN.ComboBoxConstants)
                End Select
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                Select Case CInt(value)
                    Case 1 : DropDownStyle = ComboBoxStyle.Simple
                    Case 2 : DropDownStyle = ComboBoxStyle.DropDownList
                    Case Else : DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property
    End Class

    ' VB6 ListBox with check boxes: Selected(i) is the check mark of item i.
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Private _itemDataValues As String = ""
        Private _fromCode As Boolean
        ' While Click runs for a check made by the user, the item and its new state.
        Private _pendingIndex As Integer = -1
        Private _pendingState As Boolean

        ' VB6 Click: raised when the user checks or unchecks an item; Selected and ListIndex already
        ' show the new state. Checks set in code raise no Click.
        Public Shadows Event Click As EventHandler

        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If _fromCode Then Return
            _pendingIndex = ice.Index
            _pendingState = ice.NewValue <> CheckState.Unchecked
            Try
                RaiseEvent Click(Me, EventArgs.Empty)
            Finally
                _pendingIndex = -1
            End Try
        End Sub

        Public Sub AddItem(Item As String, Optional Index As Integer = -1)
            If Index < 0 OrElse Index >= Items.Count Then
                Items.Add(Item)
            Else
                Items.Insert(Index, Item)
            End If
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public ReadOnly Property List(Index As Integer) As String
            Get
                Return GetItemText(Items(Index))
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return If(_pendingIndex >= 0, _pendingIndex, SelectedIndex)
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(Index As Integer) As Boolean
            Get
                If Index = _pendingIndex Then Return _pendingState
                Return GetItemChecked(Index)
            End Get
            Set(value As Boolean)
                _fromCode = True
                Try
                    SetItemChecked(Index, value)
                Finally
                    _fromCode = False
                End Try
            End Set
        End Property

        ' The designer's item list (see ParseItemDataValues); item data is not used for these lists.
        Public Property ItemDataValues As String
            Get
                Return _itemDataValues
            End Get
            Set(value As String)
                _itemDataValues = If(value, "")
                Items.Clear()
                For Each pair In ParseItemDataValues(_itemDataValues)
                    Items.Add(pair.Key)
                Next
            End Set
        End Property
    End Class

    ' VB6 masked edit box. Text follows TextMaskFormat (the designers exclude the literals, so a
    ' "##:##" box reads "1230"); FormattedText is the text with its literals ("12/03/2020").
    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private _clipMode As MSMask.ClipModeConstants = CType(0, MSMask.ClipModeConstants)

        Public Event Change()

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent Change()
        End Sub

        ' VB6 Format string applied to FormattedText when the text is a date or time ("hh:mm").
        Public Property Format As String = ""

        ' Whether copied text keeps the mask literals.
        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return _clipMode
            End Get
            Set(value As MSMask.ClipModeConstants)
                _clipMode = value
                CutCopyMaskFormat = If(value = MSMask.ClipModeConstants.mskExcludeLiterals, MaskFormat.ExcludePromptAndLiterals, MaskFormat.IncludeLiterals)
            End Set
        End Property

        Public ReadOnly Property FormattedText As String
            Get
                Dim s As String
                If MaskedTextProvider Is Nothing Then
                    s = MyBase.Text
                Else
                    s = MaskedTextProvider.ToString(False, True)
                End If
                If Format <> "" AndAlso IsDate(s) Then
                    ' VB6 hours in "hh" are 0-23.
                    s = Strings.Format(CDate(s), Format.Replace("h", "H"))
                End If
                Return s
            End Get
        End Property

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
    End Class

End Namespace
