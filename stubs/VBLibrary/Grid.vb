' Stand-in for the VB6 migration runtime VBLibrary: the flex grid (VB6MSFlexGrid), a UserControl
' hosting a WinForms DataGridView. Cells are addressed the VB6 way: set Row and Col, then read or
' write Text. Row 0 (and column 0 unless FixedCols = 0) are the fixed header cells. Widths and the
' control's Height are in twips (15 per pixel). Enum arguments use the VB6 numeric values.
Imports System.ComponentModel

Namespace VBLibrary

    ''' <summary>Per-column value reached as grid.ColWidth(i) = v (default indexed Item).</summary>
    Public NotInheritable Class VB6GridColumnValues
        Private ReadOnly mGet As Func(Of Integer, Integer)
        Private ReadOnly mSet As Action(Of Integer, Integer)

        Friend Sub New(getter As Func(Of Integer, Integer), setter As Action(Of Integer, Integer))
            mGet = getter
            mSet = setter
        End Sub

        Default Public Property Item(ByVal index As Integer) As Integer
            Get
                Return mGet(index)
            End Get
            Set(value As Integer)
                mSet(index, value)
            End Set
        End Property
    End Class

    Public Class VB6MSFlexGrid
        Inherits UserControl
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColPixels As Integer = 64   ' 960 twips

        Public Shadows Event Click()
        Public Event DblClick()

        Private ReadOnly mGrid As New DataGridView()
        Private ReadOnly mColAlign As New List(Of Integer)
        Private ReadOnly mFixedAlign As New List(Of Integer)
        Private mFixedRows As Integer = 1
        Private mFixedCols As Integer = 1
        Private mRow As Integer = 1, mCol As Integer = 1, mRowSel As Integer = 1, mColSel As Integer = 1
        Private mInit As Boolean
        Private mStyledRows As Integer
        Private mSelectionMode As MSFlexGridLib.SelectionModeSettings
        Private mHighLight As MSFlexGridLib.HighLightSettings = CType(1, MSFlexGridLib.HighLightSettings)
        Private mGridLines As MSFlexGridLib.GridLineSettings = CType(1, MSFlexGridLib.GridLineSettings)
        Private mBorderStyle As MSFlexGridLib.BorderStyleSettings = CType(1, MSFlexGridLib.BorderStyleSettings)
        Private mScrollBars As MSFlexGridLib.ScrollBarsSettings = CType(3, MSFlexGridLib.ScrollBarsSettings)
        Private mAllowResize As MSFlexGridLib.AllowUserResizeSettings
        Private mBackColorFixed, mForeColorFixed, mBackColorSel, mForeColorSel, mBackColorBkg, mGridColor As Color
        Private mFormatString As String = ""

        Public Sub New()
            With mGrid
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToOrderColumns = False
                .AllowUserToResizeRows = False
                .AllowUserToResizeColumns = False
                .ReadOnly = True
                .EditMode = DataGridViewEditMode.EditProgrammatically
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .MultiSelect = True
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .StandardTab = True
            End With
            Controls.Add(mGrid)
            ApplyRowHeight()
            MyBase.BackColor = SystemColors.Window
            MyBase.ForeColor = SystemColors.WindowText
            Cols = 2
            Rows = 2
            AddHandler mGrid.CellMouseDown, AddressOf Grid_CellMouseDown
            AddHandler mGrid.MouseClick, AddressOf Grid_MouseClick
            AddHandler mGrid.MouseDoubleClick, AddressOf Grid_MouseDoubleClick
            AddHandler mGrid.KeyUp, AddressOf Grid_KeyUp
            ApplyLook()
        End Sub

        ' ---- ISupportInitialize ----
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            ApplyLook()
            ShowSelection()
        End Sub

        ' ---- size and cursor ----
        Public Property Rows As Integer
            Get
                Return mGrid.RowCount
            End Get
            Set(value As Integer)
                If value < 0 Then Err.Raise(30004, "VB6MSFlexGrid", "Invalid Rows value")
                mGrid.RowCount = value
                If mFixedRows > value Then mFixedRows = value
                ClampCursor()
                ApplyFixedStyle()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mGrid.ColumnCount
            End Get
            Set(value As Integer)
                If value < 0 Then Err.Raise(30005, "VB6MSFlexGrid", "Invalid Cols value")
                Do While mGrid.ColumnCount < value
                    Dim c As New DataGridViewTextBoxColumn()
                    c.SortMode = DataGridViewColumnSortMode.NotSortable
                    c.MinimumWidth = 2
                    c.Width = DefaultColPixels
                    mGrid.Columns.Add(c)
                    mColAlign.Add(9)
                    mFixedAlign.Add(9)
                Loop
                Do While mGrid.ColumnCount > value
                    mGrid.Columns.RemoveAt(mGrid.ColumnCount - 1)
                    mColAlign.RemoveAt(mColAlign.Count - 1)
                    mFixedAlign.RemoveAt(mFixedAlign.Count - 1)
                Loop
                If mFixedCols > value Then mFixedCols = value
                ClampCursor()
                ApplyFixedStyle()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return mFixedRows
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > Rows Then Err.Raise(30011, "VB6MSFlexGrid", "Invalid FixedRows value")
                mFixedRows = value
                ClampCursor()
                ApplyFixedStyle()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return mFixedCols
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > Cols Then Err.Raise(30012, "VB6MSFlexGrid", "Invalid FixedCols value")
                mFixedCols = value
                ClampCursor()
                ApplyFixedStyle()
            End Set
        End Property

        ''' <summary>Current row, 0-based (row 0 is the header). Setting it also resets RowSel.</summary>
        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Err.Raise(30009, "VB6MSFlexGrid", "Invalid Row value")
                mRow = value
                mRowSel = value
                ShowSelection()
            End Set
        End Property

        ''' <summary>Current column, 0-based. Setting it also resets ColSel.</summary>
        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Cols Then Err.Raise(30010, "VB6MSFlexGrid", "Invalid Col value")
                mCol = value
                mColSel = value
                ShowSelection()
            End Set
        End Property

        ''' <summary>Other corner of the selection: Col..ColSel are marked.</summary>
        Public Property ColSel As Integer
            Get
                Return mColSel
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Cols Then Err.Raise(30010, "VB6MSFlexGrid", "Invalid Col value")
                mColSel = value
                ShowSelection()
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return mRowSel
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Err.Raise(30009, "VB6MSFlexGrid", "Invalid Row value")
                mRowSel = value
                ShowSelection()
            End Set
        End Property

        ''' <summary>Text of the cell at Row/Col.</summary>
        Public Shadows Property Text As String
            Get
                If mRow >= Rows OrElse mCol >= Cols Then Return ""
                Dim v As Object = mGrid.Rows(mRow).Cells(mCol).Value
                Return If(v Is Nothing, "", CStr(v))
            End Get
            Set(value As String)
                If mRow >= Rows OrElse mCol >= Cols Then Err.Raise(30009, "VB6MSFlexGrid", "Invalid Row value")
                mGrid.Rows(mRow).Cells(mCol).Value = If(value, "")
            End Set
        End Property

        ''' <summary>Empties every cell, the fixed ones included; rows and columns stay.</summary>
        Public Sub Clear()
            For Each r As DataGridViewRow In mGrid.Rows
                For Each c As DataGridViewCell In r.Cells
                    c.Value = Nothing
                Next
            Next
        End Sub

        ' ---- per-column values: grid.ColWidth(i) = v and grid.set_ColWidth(i, v) ----
        Public ReadOnly Property ColWidth As VB6GridColumnValues
            Get
                Return New VB6GridColumnValues(AddressOf GetColWidth, AddressOf set_ColWidth)
            End Get
        End Property

        Public ReadOnly Property ColAlignment As VB6GridColumnValues
            Get
                Return New VB6GridColumnValues(Function(i) mColAlign(CheckCol(i)), AddressOf set_ColAlignment)
            End Get
        End Property

        Public ReadOnly Property FixedAlignment As VB6GridColumnValues
            Get
                Return New VB6GridColumnValues(Function(i) mFixedAlign(CheckCol(i)), AddressOf set_FixedAlignment)
            End Get
        End Property

        ''' <summary>Width of column i in twips; 0 hides it, a negative value restores the default.</summary>
        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            Dim c As DataGridViewColumn = mGrid.Columns(CheckCol(index))
            If value = 0 Then
                c.Visible = False
            Else
                c.Visible = True
                c.Width = If(value < 0, DefaultColPixels, Math.Max(c.MinimumWidth, CInt(value / TwipsPerPixel)))
            End If
        End Sub

        Private Function GetColWidth(ByVal index As Integer) As Integer
            Dim c As DataGridViewColumn = mGrid.Columns(CheckCol(index))
            Return If(c.Visible, c.Width * TwipsPerPixel, 0)
        End Function

        ''' <summary>Alignment (AlignmentSettings value) of the non-fixed cells of column i.</summary>
        Public Sub set_ColAlignment(ByVal index As Integer, ByVal value As Integer)
            mColAlign(CheckCol(index)) = value
            ApplyFixedStyle()
        End Sub

        ''' <summary>Alignment (AlignmentSettings value) of the fixed cells of column i.</summary>
        Public Sub set_FixedAlignment(ByVal index As Integer, ByVal value As Integer)
            mFixedAlign(CheckCol(index)) = value
            ApplyFixedStyle()
        End Sub

        Private Function CheckCol(ByVal index As Integer) As Integer
            If index < 0 OrElse index >= Cols Then Err.Raise(30010, "VB6MSFlexGrid", "Invalid Col value")
            Return index
        End Function

        ''' <summary>Height in twips.</summary>
        Public Shadows Property Height As Integer
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Integer)
                MyBase.Height = CInt(value / TwipsPerPixel)
            End Set
        End Property

        ' ---- appearance set by the designers ----
        Public Property AllowBigSelection As Boolean = True
        ''' <summary>
        ''' This stub only stores the value, and it changes nothing on screen. In MSFlexGrid it sets
        ''' how the focus rectangle around the current cell is drawn.
        ''' </summary>
        Public Property FocusRect As MSFlexGridLib.FocusRectSettings
        Public Property Appearance As MSFlexGridLib.AppearanceSettings = CType(1, MSFlexGridLib.AppearanceSettings)
        ''' <summary>
        ''' This stub only stores the value. In MSFlexGrid it sets the line style of the fixed
        ''' cells; here the fixed cells get the same cell borders that GridLines gives every cell.
        ''' </summary>
        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings
        ''' <summary>
        ''' This stub only stores the colour. MSFlexGrid draws the fixed cells' grid lines in it,
        ''' while here every line uses GridColor.
        ''' </summary>
        Public Property GridColorFixed As Color
        ''' <summary>
        ''' This stub only stores the value, and it does not change how wide the drawn lines are. In
        ''' MSFlexGrid it sets the width of the grid lines in pixels.
        ''' </summary>
        Public Property GridLineWidth As Short = 1
        Public Property HelpContextID As Integer
        ''' <summary>Kept only: the designers leave it False and never turn it back on, so it
        ''' does not stop painting here.</summary>
        Public Property Redraw As Boolean = True

        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
            Get
                Return mAllowResize
            End Get
            Set(value As MSFlexGridLib.AllowUserResizeSettings)
                mAllowResize = value
                mGrid.AllowUserToResizeColumns = (CInt(value) And 1) <> 0
                mGrid.AllowUserToResizeRows = (CInt(value) And 2) <> 0
            End Set
        End Property

        Public Shadows Property BorderStyle As MSFlexGridLib.BorderStyleSettings
            Get
                Return mBorderStyle
            End Get
            Set(value As MSFlexGridLib.BorderStyleSettings)
                mBorderStyle = value
                ApplyLook()
            End Set
        End Property

        Public Property ScrollBars As MSFlexGridLib.ScrollBarsSettings
            Get
                Return mScrollBars
            End Get
            Set(value As MSFlexGridLib.ScrollBarsSettings)
                mScrollBars = value
                mGrid.ScrollBars = CType(CInt(value) And 3, System.Windows.Forms.ScrollBars)
            End Set
        End Property

        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
            Get
                Return mSelectionMode
            End Get
            Set(value As MSFlexGridLib.SelectionModeSettings)
                mSelectionMode = value
                ShowSelection()
            End Set
        End Property

        Public Property HighLight As MSFlexGridLib.HighLightSettings
            Get
                Return mHighLight
            End Get
            Set(value As MSFlexGridLib.HighLightSettings)
                mHighLight = value
                ApplyLook()
            End Set
        End Property

        Public Property GridLines As MSFlexGridLib.GridLineSettings
            Get
                Return mGridLines
            End Get
            Set(value As MSFlexGridLib.GridLineSettings)
                mGridLines = value
                ApplyLook()
            End Set
        End Property

        Public Property GridColor As Color
            Get
                Return mGridColor
            End Get
            Set(value As Color)
                mGridColor = value
                ApplyLook()
            End Set
        End Property

        Public Property BackColorBkg As Color
            Get
                Return mBackColorBkg
            End Get
            Set(value As Color)
                mBackColorBkg = value
                ApplyLook()
            End Set
        End Property

        Public Property BackColorFixed As Color
            Get
                Return mBackColorFixed
            End Get
            Set(value As Color)
                mBackColorFixed = value
                ApplyFixedStyle()
            End Set
        End Property

        Public Property ForeColorFixed As Color
            Get
                Return mForeColorFixed
            End Get
            Set(value As Color)
                mForeColorFixed = value
                ApplyFixedStyle()
            End Set
        End Property

        Public Property BackColorSel As Color
            Get
                Return mBackColorSel
            End Get
            Set(value As Color)
                mBackColorSel = value
                ApplyLook()
            End Set
        End Property

        Public Property ForeColorSel As Color
            Get
                Return mForeColorSel
            End Get
            Set(value As Color)
                mForeColorSel = value
                ApplyLook()
            End Set
        End Property

        ''' <summary>"&lt;Head1|^Head2|&gt;Head3": one column per part, header text in row 0,
        ''' &lt; ^ &gt; giving left / centre / right alignment.</summary>
        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(value As String)
                mFormatString = If(value, "")
                If mFormatString = "" Then Exit Property
                ' Only the text before the first ";" is read. The row headings that MSFlexGrid
                ' takes from the text after ";" and writes into the fixed column are dropped here.
                ' Column widths also stay as they were, whereas MSFlexGrid sizes each column to
                ' fit its header text.
                Dim parts() As String = mFormatString.Split(";"c)(0).Split("|"c)
                Cols = parts.Length
                If Rows < 1 Then Rows = 1
                For i As Integer = 0 To parts.Length - 1
                    Dim p As String = parts(i)
                    Dim a As Integer = -1
                    If p.StartsWith("<") Then a = 1
                    If p.StartsWith("^") Then a = 4
                    If p.StartsWith(">") Then a = 7
                    If a >= 0 Then
                        p = p.Substring(1)
                        mColAlign(i) = a
                        mFixedAlign(i) = a
                    End If
                    mGrid.Rows(0).Cells(i).Value = p
                Next
                ApplyFixedStyle()
            End Set
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            ApplyLook()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            ApplyRowHeight()
        End Sub

        ''' <summary>Rows a little taller than the text (Mono draws no text in a row that is
        ''' too short for the font and the cell padding).</summary>
        Private Sub ApplyRowHeight()
            Dim h As Integer = Math.Max(16, Font.Height + 6)
            mGrid.RowTemplate.Height = h
            For Each r As DataGridViewRow In mGrid.Rows
                r.Height = h
            Next
        End Sub

        Protected Overrides Sub OnForeColorChanged(e As EventArgs)
            MyBase.OnForeColorChanged(e)
            ApplyLook()
        End Sub

        ' ---- painting helpers ----
        Private Shared Function MapAlign(ByVal a As Integer) As DataGridViewContentAlignment
            Select Case a
                Case 0 : Return DataGridViewContentAlignment.TopLeft
                Case 1 : Return DataGridViewContentAlignment.MiddleLeft
                Case 2 : Return DataGridViewContentAlignment.BottomLeft
                Case 3 : Return DataGridViewContentAlignment.TopCenter
                Case 4 : Return DataGridViewContentAlignment.MiddleCenter
                Case 5 : Return DataGridViewContentAlignment.BottomCenter
                Case 6 : Return DataGridViewContentAlignment.TopRight
                Case 7 : Return DataGridViewContentAlignment.MiddleRight
                Case 8 : Return DataGridViewContentAlignment.BottomRight
                ' Value 9 (general) always gives MiddleLeft in this stub. MSFlexGrid centres such
                ' cells vertically and aligns strings left and numbers right.
                Case Else : Return DataGridViewContentAlignment.MiddleLeft   ' general
            End Select
        End Function

        Private Shared Function OrDefault(ByVal c As Color, ByVal fallback As Color) As Color
            Return If(c.IsEmpty, fallback, c)
        End Function

        Private Sub ApplyLook()
            Dim s As DataGridViewCellStyle = mGrid.DefaultCellStyle
            s.BackColor = BackColor
            s.ForeColor = ForeColor
            ' Value 2, which in MSFlexGrid highlights the selection only while the control has
            ' focus, falls into the Else branch together with 1. As a result, the selection here
            ' stays coloured after the grid loses focus.
            If CInt(mHighLight) = 0 Then
                s.SelectionBackColor = BackColor
                s.SelectionForeColor = ForeColor
            Else
                s.SelectionBackColor = OrDefault(mBackColorSel, SystemColors.Highlight)
                s.SelectionForeColor = OrDefault(mForeColorSel, SystemColors.HighlightText)
            End If
            mGrid.BackgroundColor = OrDefault(mBackColorBkg, SystemColors.AppWorkspace)
            mGrid.GridColor = OrDefault(mGridColor, SystemColors.ControlDark)
            Select Case CInt(mGridLines)
                Case 0 : mGrid.CellBorderStyle = DataGridViewCellBorderStyle.None
                Case 2 : mGrid.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
                Case 3 : mGrid.CellBorderStyle = DataGridViewCellBorderStyle.Raised
                Case Else : mGrid.CellBorderStyle = DataGridViewCellBorderStyle.Single
            End Select
            If CInt(mBorderStyle) = 0 Then
                mGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
            ElseIf CInt(Appearance) = 0 Then
                mGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                mGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
            ApplyFixedStyle()
        End Sub

        ''' <summary>Colours and alignment of the fixed rows/columns and of each column.</summary>
        Private Sub ApplyFixedStyle()
            If mInit Then Exit Sub
            Dim back As Color = OrDefault(mBackColorFixed, SystemColors.Control)
            Dim fore As Color = OrDefault(mForeColorFixed, SystemColors.ControlText)
            For c As Integer = 0 To mGrid.ColumnCount - 1
                Dim cs As New DataGridViewCellStyle()
                If c < mFixedCols Then
                    cs.BackColor = back : cs.ForeColor = fore
                    cs.SelectionBackColor = back : cs.SelectionForeColor = fore
                    cs.Alignment = MapAlign(mFixedAlign(c))
                Else
                    cs.Alignment = MapAlign(mColAlign(c))
                End If
                mGrid.Columns(c).DefaultCellStyle = cs
            Next
            ' Rows that were fixed before (FixedRows may have dropped) lose their cell styles.
            For r As Integer = 0 To Math.Min(Math.Max(mFixedRows, mStyledRows), mGrid.RowCount) - 1
                Dim isFixed As Boolean = r < mFixedRows
                For c As Integer = 0 To mGrid.ColumnCount - 1
                    Dim cs As DataGridViewCellStyle = Nothing
                    If isFixed Then
                        cs = New DataGridViewCellStyle()
                        cs.BackColor = back : cs.ForeColor = fore
                        cs.SelectionBackColor = back : cs.SelectionForeColor = fore
                        cs.Alignment = MapAlign(mFixedAlign(c))
                    End If
                    Dim cell As DataGridViewCell = mGrid.Rows(r).Cells(c)
                    If cs IsNot Nothing OrElse cell.HasStyle Then cell.Style = cs
                Next
            Next
            mStyledRows = Math.Min(mFixedRows, mGrid.RowCount)
        End Sub

        Private Sub ClampCursor()
            Dim maxRow As Integer = Math.Max(0, Rows - 1), maxCol As Integer = Math.Max(0, Cols - 1)
            mRow = Math.Min(mRow, maxRow) : mRowSel = Math.Min(mRowSel, maxRow)
            mCol = Math.Min(mCol, maxCol) : mColSel = Math.Min(mColSel, maxCol)
        End Sub

        ''' <summary>Marks Row..RowSel x Col..ColSel (whole rows in by-row mode).</summary>
        Private Sub ShowSelection()
            If mInit Then Exit Sub
            mGrid.ClearSelection()
            If Rows = 0 OrElse Cols = 0 Then Exit Sub
            Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
            Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
            Select Case CInt(mSelectionMode)
                Case 1 : c1 = mFixedCols : c2 = Cols - 1
                Case 2 : r1 = mFixedRows : r2 = Rows - 1
            End Select
            For r As Integer = Math.Max(r1, mFixedRows) To Math.Min(r2, Rows - 1)
                For c As Integer = Math.Max(c1, mFixedCols) To Math.Min(c2, Cols - 1)
                    mGrid.Rows(r).Cells(c).Selected = True
                Next
            Next
        End Sub

        ' ---- user input: a click on a non-fixed cell moves Row/Col there, then Click is raised ----
        Private Sub Grid_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
            If e.Button <> MouseButtons.Left Then Exit Sub
            ' A left click on a fixed cell leaves Row, Col and the selection unchanged, and
            ' AllowBigSelection is never consulted. This differs from MSFlexGrid, where, with
            ' AllowBigSelection on, a click on a fixed header selects the whole row or column.
            If e.RowIndex >= mFixedRows AndAlso e.ColumnIndex >= mFixedCols Then
                mRow = e.RowIndex : mRowSel = e.RowIndex
                mCol = e.ColumnIndex : mColSel = e.ColumnIndex
            End If
        End Sub

        Private Sub Grid_MouseClick(sender As Object, e As MouseEventArgs)
            ShowSelection()
            RaiseEvent Click()
        End Sub

        Private Sub Grid_MouseDoubleClick(sender As Object, e As MouseEventArgs)
            RaiseEvent DblClick()
        End Sub

        Private Sub Grid_KeyUp(sender As Object, e As KeyEventArgs)
            Dim cell As DataGridViewCell = mGrid.CurrentCell
            If cell Is Nothing Then Exit Sub
            If cell.RowIndex >= mFixedRows AndAlso cell.ColumnIndex >= mFixedCols Then
                mRow = cell.RowIndex : mRowSel = mRow
                mCol = cell.ColumnIndex : mColSel = mCol
                ShowSelection()
            End If
        End Sub

    End Class

End Namespace
