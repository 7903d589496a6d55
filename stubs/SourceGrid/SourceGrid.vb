' Stand-in for SourceGrid 4 and the DevAge drawing types it uses (no registry serves them): a grid
' control with only the members RePro's MivirexSourceGrid calls. Cells and their values are held per
' row and column; Redim, rows inserted and removed, column widths and visibility, fixed rows and
' columns (kept in view while scrolling), focus and selection by cell, row or column, the
' CustomEvents controller events (click, double-click, focus, edit, value, mouse and key), editing
' in a text box typed by the cell, copying the selection (Ctrl+C), sorting by a header click and
' printing a range. Drawn plainly: fixed row height, no themes.

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace DevAge.Drawing

    ''' <summary>
    ''' Keeps a grid's cells as one array per row, and a list of column infos that holds each
    ''' column's width and visibility. Redim, InsertRows and RemoveRows resize those arrays and call
    ''' Selection.Shift, so the focus and selection stay on the same rows. Relayout sets the scroll
    ''' size from the visible column widths and the row count, then repaints. OnPaint and HitTest
    ''' walk every cell, drawing the fixed cells last and testing them first, so they stay on top
    ''' when scrolled. Mouse and key handlers move the focus through SelectionBase.Focus, which
    ''' first closes any open edit, and they reach cell controllers through Notify, which passes the
    ''' event's name as a string. GridPrintDocument prints RangeToPrint page by page, scaling the
    ''' columns to fit the page width.
    ''' </summary>
    Public Enum ContentAlignment
        ''' <summary>
        ''' Only the three middle alignments exist here; DevAge's ContentAlignment also has top and
        ''' bottom alignments.
        ''' </summary>
        MiddleLeft
        MiddleCenter
        MiddleRight
    End Enum

    ''' <summary>
    ''' The border drawn around the focused cell.
    ''' </summary>
    Public Class RectangleBorder
        Friend ReadOnly DashStyle As DashStyle

        Friend Sub New(ByVal style As DashStyle)
            DashStyle = style
        End Sub

        Public Function SetDashStyle(ByVal style As DashStyle) As RectangleBorder
            Return New RectangleBorder(style)
        End Function
    End Class

    Namespace VisualElements
        Public Class BackgroundSolid
            Friend ReadOnly BackColor As Color

            Public Sub New(ByVal color As Color)
                BackColor = color
            End Sub
        End Class
    End Namespace

End Namespace

Namespace SourceGrid

    <Flags>
    Public Enum ClipboardMode
        None = 0
        Copy = 1
        Cut = 2
        Paste = 4
        Delete = 8
    End Enum

    Public Enum GridSelectionMode
        Cell
        Row
        Column
    End Enum

    Public Enum CellOptimizeMode
        ForRows
    End Enum

    Public Structure Position
        Public ReadOnly Row As Integer
        Public ReadOnly Column As Integer

        Public Sub New(ByVal row As Integer, ByVal column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub

        Friend Shared ReadOnly Empty As New Position(-1, -1)
    End Structure

    Public Structure Range
        Public ReadOnly Start As Position
        Friend ReadOnly [End] As Position

        Public Sub New(ByVal startRow As Integer, ByVal startCol As Integer, ByVal endRow As Integer, ByVal endCol As Integer)
            Start = New Position(Math.Min(startRow, endRow), Math.Min(startCol, endCol))
            [End] = New Position(Math.Max(startRow, endRow), Math.Max(startCol, endCol))
        End Sub
    End Structure

    Public Class PositionCollection
        Inherits List(Of Position)
    End Class

    ''' <summary>
    ''' The selected cells, by row and then column.
    ''' </summary>
    Public Class RangeRegion
        Private ReadOnly positions As New PositionCollection

        Friend Sub New(ByVal cells As IEnumerable(Of Position))
            positions.AddRange(cells.OrderBy(Function(p) p.Row).ThenBy(Function(p) p.Column))
        End Sub

        Public Function GetCellsPositions() As PositionCollection
            Return positions
        End Function

        Public Function GetRowsIndex() As Integer()
            Return positions.Select(Function(p) p.Row).Distinct.OrderBy(Function(i) i).ToArray
        End Function

        Public Function GetColumnsIndex() As Integer()
            Return positions.Select(Function(p) p.Column).Distinct.OrderBy(Function(i) i).ToArray
        End Function
    End Class

    ''' <summary>
    ''' The cell an event happened on: the sender of the controllers' events.
    ''' </summary>
    Public Class CellContext
        Private ReadOnly pos As Position

        Friend Sub New(ByVal grid As Grid, ByVal pos As Position)
            Me.Grid = grid
            Me.pos = pos
        End Sub

        Public ReadOnly Property Grid As Grid

        Public ReadOnly Property CellRange As Range
            Get
                Dim cell = Grid.GetCell(pos)
                Return New Range(pos.Row, pos.Column, pos.Row + cell.RowSpan - 1, pos.Column + cell.ColumnSpan - 1)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Grid.GetCell(pos).Value
            End Get
            Set(ByVal value As Object)
                Grid.SetValue(pos, value)
            End Set
        End Property

        Public ReadOnly Property DisplayText As String
            Get
                Return Grid.GetCell(pos).DisplayText
            End Get
        End Property
    End Class

    Public Class IndexRangeEventArgs
        Inherits EventArgs
        Friend ReadOnly StartIndex As Integer
        Friend ReadOnly Count As Integer

        Public Sub New(ByVal startIndex As Integer, ByVal count As Integer)
            Me.StartIndex = startIndex
            Me.Count = count
        End Sub
    End Class

    Public Class RowEventArgs
        Inherits EventArgs
        Public ReadOnly Row As Integer

        Friend Sub New(ByVal row As Integer)
            Me.Row = row
        End Sub
    End Class

    Public Class RowCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class SortRangeRowsEventArgs
        Inherits EventArgs
        Friend ReadOnly Range As Range
        Friend ReadOnly KeyColumn As Integer
        Friend ReadOnly Ascending As Boolean

        Friend Sub New(ByVal range As Range, ByVal keyColumn As Integer, ByVal ascending As Boolean)
            Me.Range = range
            Me.KeyColumn = keyColumn
            Me.Ascending = ascending
        End Sub
    End Class

    Public Class EndEditingException
        Inherits ApplicationException

        Public Sub New(ByVal innerException As Exception)
            MyBase.New(innerException.Message, innerException)
        End Sub
    End Class

    Public Class ExceptionEventArgs
        Inherits EventArgs
        Friend ReadOnly Exception As Exception

        Public Sub New(ByVal exception As Exception)
            Me.Exception = exception
        End Sub
    End Class

    Public Class RowInfoCollection
        Private ReadOnly grid As Grid

        Friend Sub New(ByVal grid As Grid)
            Me.grid = grid
        End Sub

        Public Event RowsRemoving(ByVal sender As Object, ByVal e As IndexRangeEventArgs)

        Public ReadOnly Property Count As Integer
            Get
                Return grid.RowsCount
            End Get
        End Property

        Public Sub Insert(ByVal index As Integer)
            InsertRange(index, 1)
        End Sub

        Public Sub InsertRange(ByVal index As Integer, ByVal count As Integer)
            grid.InsertRows(index, count)
        End Sub

        Public Sub Remove(ByVal index As Integer)
            RemoveRange(index, 1)
        End Sub

        Public Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            RaiseEvent RowsRemoving(Me, New IndexRangeEventArgs(index, count))
            grid.RemoveRows(index, count)
        End Sub
    End Class

    Public Class ColumnInfo
        Private ReadOnly grid As Grid
        Private intWidth As Integer = 80
        Private blnVisible As Boolean = True

        Friend Sub New(ByVal grid As Grid)
            Me.grid = grid
        End Sub

        Public Property Width As Integer
            Get
                Return intWidth
            End Get
            Set(ByVal value As Integer)
                intWidth = value
                grid.Relayout()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return blnVisible
            End Get
            Set(ByVal value As Boolean)
                blnVisible = value
                grid.Relayout()
            End Set
        End Property
    End Class

    Public Class ColumnInfoCollection
        Friend ReadOnly Items As New List(Of ColumnInfo)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ColumnInfo
            Get
                Return Items(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The grid: a scrolling control holding one cell object (or none) per row and column.
    ''' </summary>
    Public Class Grid
        Inherits UserControl

        ''' <summary>
        ''' Every row has this one fixed height here, while SourceGrid gives each row its own Height
        ''' through its row info.
        ''' </summary>
        Friend Const RowHeight As Integer = 20
        Private ReadOnly linhas As New List(Of Cells.Cell())
        Private ReadOnly mRows As RowInfoCollection
        Private ReadOnly mColumns As New ColumnInfoCollection
        Private mSelection As Global.SourceGrid.Selection.SelectionBase
        Private intFixedRows, intFixedColumns As Integer
        Private editor As TextBox
        Private posEdit As Position
        Private posMouse As Position = Position.Empty
        Private posAncora As Position = Position.Empty
        Private intColunaOrdem As Integer = -1
        Private blnCrescente As Boolean

        Public Sub New()
            mRows = New RowInfoCollection(Me)
            DoubleBuffered = True
            AutoScroll = True
            BackColor = SystemColors.Window
        End Sub

        Public Property ClipboardMode As ClipboardMode
        Public Property EnableSort As Boolean
        Public Property OptimizeMode As CellOptimizeMode
        Public Property SelectionMode As GridSelectionMode
        Public ReadOnly Property ToolTip As New ToolTip

        Public Property ToolTipText As String
            Get
                Return ToolTip.GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                ToolTip.SetToolTip(Me, value)
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return intFixedRows
            End Get
            Set(ByVal value As Integer)
                intFixedRows = value
                Relayout()
            End Set
        End Property

        Public Property FixedColumns As Integer
            Get
                Return intFixedColumns
            End Get
            Set(ByVal value As Integer)
                intFixedColumns = value
                Relayout()
            End Set
        End Property

        Public ReadOnly Property Rows As RowInfoCollection
            Get
                Return mRows
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnInfoCollection
            Get
                Return mColumns
            End Get
        End Property

        Public ReadOnly Property RowsCount As Integer
            Get
                Return linhas.Count
            End Get
        End Property

        Public ReadOnly Property ColumnsCount As Integer
            Get
                Return mColumns.Count
            End Get
        End Property

        Public ReadOnly Property Selection As Global.SourceGrid.Selection.SelectionBase
            Get
                If mSelection Is Nothing Then mSelection = CreateSelectionObject()
                Return mSelection
            End Get
        End Property

        Public Property Item(ByVal row As Integer, ByVal col As Integer) As Cells.Cell
            Get
                Return linhas(row)(col)
            End Get
            Set(ByVal value As Cells.Cell)
                linhas(row)(col) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The cell at the position, or Nothing outside the grid.
        ''' </summary>
        Public Function GetCell(ByVal p As Position) As Cells.Cell
            If p.Row < 0 OrElse p.Column < 0 OrElse p.Row >= RowsCount OrElse p.Column >= ColumnsCount Then Return Nothing
            Return linhas(p.Row)(p.Column)
        End Function

        ''' <summary>
        ''' Sets the size; the cells inside both sizes are kept.
        ''' </summary>
        Public Sub [Redim](ByVal rows As Integer, ByVal cols As Integer)
            If rows < RowsCount Then RemoveRows(rows, RowsCount - rows)
            If rows > RowsCount Then InsertRows(RowsCount, rows - RowsCount)
            While mColumns.Count > cols
                mColumns.Items.RemoveAt(mColumns.Count - 1)
            End While
            While mColumns.Count < cols
                mColumns.Items.Add(New ColumnInfo(Me))
            End While
            For i As Integer = 0 To linhas.Count - 1
                Dim linha = linhas(i)
                ReDim Preserve linha(cols - 1)
                linhas(i) = linha
            Next
            Relayout()
        End Sub

        Protected Overridable Function CreateSelectionObject() As Global.SourceGrid.Selection.SelectionBase
            Return New Global.SourceGrid.Selection.SelectionBase(Me)
        End Function

        ''' <summary>
        ''' Sorts the rows of the range by the key column: numbers by value, the rest as text.
        ''' </summary>
        Protected Overridable Sub OnSortingRangeRows(ByVal e As SortRangeRowsEventArgs)
            Dim intInicio As Integer = e.Range.Start.Row
            Dim intQtde As Integer = e.Range.End.Row - intInicio + 1
            If intQtde < 2 Then Return
            Dim ordem = linhas.GetRange(intInicio, intQtde).OrderBy(Function(l) l(e.KeyColumn)?.Value, Comparer(Of Object).Create(AddressOf Comparar)).ToList
            If Not e.Ascending Then ordem.Reverse()
            For i As Integer = 0 To intQtde - 1
                linhas(intInicio + i) = ordem(i)
            Next
            Invalidate()
        End Sub

        Private Shared Function Comparar(ByVal a As Object, ByVal b As Object) As Integer
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.CurrentCulture)
        End Function

        ''' <summary>
        ''' Shows an error that happened while the user worked on the grid.
        ''' </summary>
        Protected Overridable Sub OnUserException(ByVal e As ExceptionEventArgs)
            MessageBox.Show(e.Exception.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

#Region " Rows, values and controllers "

        Friend Sub InsertRows(ByVal index As Integer, ByVal count As Integer)
            If index < 0 OrElse index > RowsCount Then Throw New ArgumentOutOfRangeException(NameOf(index))
            For i As Integer = 1 To count
                linhas.Insert(index, New Cells.Cell(ColumnsCount - 1) {})
            Next
            Selection.Shift(index, count)
            Relayout()
        End Sub

        Friend Sub RemoveRows(ByVal index As Integer, ByVal count As Integer)
            If count <= 0 Then Return
            linhas.RemoveRange(index, count)
            Selection.Shift(index, -count)
            Relayout()
        End Sub

        ''' <summary>
        ''' Stores the value; the cell's controllers get ValueChanged when it differs.
        ''' </summary>
        Friend Sub SetValue(ByVal p As Position, ByVal value As Object)
            Dim cell = GetCell(p)
            Dim anterior As Object = cell.Value
            cell.Value = value
            Invalidate()
            If Not Equals(anterior, value) Then Notify(p, "ValueChanged", EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Raises the event on the controllers of the cell at the position, with its context as sender.
        ''' </summary>
        Friend Sub Notify(ByVal p As Position, ByVal evento As String, ByVal e As EventArgs)
            Dim cell = GetCell(p)
            If cell Is Nothing Then Return
            For Each controller In cell.Controllers.ToList
                controller.Raise(evento, New CellContext(Me, p), e)
            Next
        End Sub

#End Region

#Region " Layout and drawing "

        Friend Sub Relayout()
            Dim intLargura As Integer = Enumerable.Range(0, ColumnsCount).Sum(Function(c) ColumnWidth(c))
            AutoScrollMinSize = New Size(intLargura, RowsCount * RowHeight)
            Invalidate()
        End Sub

        Private Function ColumnWidth(ByVal col As Integer) As Integer
            Return If(mColumns(col).Visible, mColumns(col).Width, 0)
        End Function

        ''' <summary>
        ''' The rectangle of the cell with its spans; fixed rows and columns stay in view.
        ''' </summary>
        Friend Function CellRect(ByVal p As Position) As Rectangle
            Dim cell = GetCell(p)
            Dim intColunas As Integer = If(cell Is Nothing, 1, cell.ColumnSpan)
            Dim intLinhas As Integer = If(cell Is Nothing, 1, cell.RowSpan)
            Dim x As Integer = Enumerable.Range(0, p.Column).Sum(Function(c) ColumnWidth(c))
            If p.Column >= intFixedColumns Then x += AutoScrollPosition.X
            Dim y As Integer = p.Row * RowHeight
            If p.Row >= intFixedRows Then y += AutoScrollPosition.Y
            Dim w As Integer = Enumerable.Range(p.Column, Math.Min(intColunas, ColumnsCount - p.Column)).Sum(Function(c) ColumnWidth(c))
            Return New Rectangle(x, y, w, intLinhas * RowHeight)
        End Function

        ''' <summary>
        ''' The cell under the point: the one whose spans cover it, Empty outside the cells.
        ''' </summary>
        Friend Function HitTest(ByVal pt As Point) As Position
            For Each fixos In {True, False}
                For r As Integer = 0 To RowsCount - 1
                    For c As Integer = 0 To ColumnsCount - 1
                        If (r < intFixedRows OrElse c < intFixedColumns) <> fixos Then Continue For
                        If linhas(r)(c) IsNot Nothing AndAlso CellRect(New Position(r, c)).Contains(pt) Then Return New Position(r, c)
                    Next
                Next
            Next
            Return Position.Empty
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' the scrolled cells first, then the fixed ones over them
            For Each fixos In {False, True}
                For r As Integer = 0 To RowsCount - 1
                    For c As Integer = 0 To ColumnsCount - 1
                        If (r < intFixedRows OrElse c < intFixedColumns) <> fixos OrElse linhas(r)(c) Is Nothing Then Continue For
                        Dim p As New Position(r, c)
                        Dim rect = CellRect(p)
                        If rect.Width = 0 OrElse Not rect.IntersectsWith(e.ClipRectangle) Then Continue For
                        DrawCell(e.Graphics, linhas(r)(c), rect, fixos, Selection.IsSelected(p), p.Equals(Selection.ActivePosition))
                    Next
                Next
            Next
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal cell As Cells.Cell, ByVal rect As Rectangle, ByVal fixo As Boolean, ByVal selecionada As Boolean, ByVal focada As Boolean)
            Using fundo As New SolidBrush(cell.View.BackColor)
                g.FillRectangle(fundo, rect)
            End Using
            If selecionada AndAlso Not fixo Then
                Using sel As New SolidBrush(Selection.BackColor)
                    g.FillRectangle(sel, rect)
                End Using
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine
            Select Case cell.View.TextAlignment
                Case DevAge.Drawing.ContentAlignment.MiddleCenter : flags = flags Or TextFormatFlags.HorizontalCenter
                Case DevAge.Drawing.ContentAlignment.MiddleRight : flags = flags Or TextFormatFlags.Right
            End Select
            TextRenderer.DrawText(g, cell.DisplayText, If(cell.View.Font, Font), Rectangle.Inflate(rect, -2, 0), ForeColor, flags)
            g.DrawRectangle(If(fixo, SystemPens.ControlDark, SystemPens.ControlLight), rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            If focada Then
                Using caneta As New Pen(Color.Black) With {.DashStyle = Selection.Border.DashStyle}
                    g.DrawRectangle(caneta, rect.X, rect.Y, rect.Width - 2, rect.Height - 2)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

#End Region

#Region " Mouse, keys and editing "

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim p = HitTest(e.Location)
            If p.Row < 0 Then Return
            If p.Row < intFixedRows Then
                If EnableSort AndAlso e.Button = MouseButtons.Left AndAlso RowsCount > intFixedRows + 1 Then
                    blnCrescente = Not (p.Column = intColunaOrdem AndAlso blnCrescente)
                    intColunaOrdem = p.Column
                    OnSortingRangeRows(New SortRangeRowsEventArgs(New Range(intFixedRows, 0, RowsCount - 1, ColumnsCount - 1), p.Column, blnCrescente))
                End If
                Return
            End If
            If p.Column < intFixedColumns Then Return
            If e.Button = MouseButtons.Right AndAlso Selection.IsSelected(p) Then Return
            Dim blnSoma As Boolean = Selection.EnableMultiSelection AndAlso (ModifierKeys And Keys.Control) = Keys.Control
            If Selection.Focus(p, Not blnSoma) Then posAncora = p
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left Then Notify(HitTest(e.Location), "Click", EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim p = HitTest(e.Location)
            If p.Row < intFixedRows OrElse p.Column < intFixedColumns Then Return
            Notify(p, "DoubleClick", EventArgs.Empty)
            StartEdit(p)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim p = HitTest(e.Location)
            If Not p.Equals(posMouse) Then
                Notify(posMouse, "MouseLeave", EventArgs.Empty)
                posMouse = p
                Notify(p, "MouseEnter", EventArgs.Empty)
            End If
            ' dragging selects the range from where the button went down
            If e.Button = MouseButtons.Left AndAlso Selection.EnableMultiSelection AndAlso posAncora.Row >= intFixedRows AndAlso p.Row >= intFixedRows AndAlso p.Column >= intFixedColumns Then
                Selection.Clear()
                Selection.SelectRange(New Range(posAncora.Row, posAncora.Column, p.Row, p.Column), True)
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            Notify(posMouse, "MouseLeave", EventArgs.Empty)
            posMouse = Position.Empty
        End Sub

        ''' <summary>
        ''' The focused cell gets KeyDown; Ctrl+C copies the selection when ClipboardMode allows it.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Notify(Selection.ActivePosition, "KeyDown", e)
            ' Only Copy is acted on here: setting Cut, Paste or Delete in ClipboardMode changes
            ' nothing, unlike SourceGrid, which also handles those clipboard actions from the
            ' keyboard.
            If e.Control AndAlso e.KeyCode = Keys.C AndAlso ClipboardMode.HasFlag(ClipboardMode.Copy) Then CopySelection()
        End Sub

        ''' <summary>
        ''' The selected cells as text: a line per row, the columns apart by tabs.
        ''' </summary>
        Private Sub CopySelection()
            Dim regiao = Selection.GetSelectionRegion
            If regiao.GetCellsPositions.Count = 0 Then Return
            Dim texto = String.Join(vbCrLf, regiao.GetRowsIndex.Select(Function(r) String.Join(vbTab, regiao.GetColumnsIndex.Select(Function(c) If(GetCell(New Position(r, c))?.DisplayText, "")))))
            Clipboard.SetText(texto)
        End Sub

        Private Shared Function Converter(ByVal texto As String, ByVal tipo As Type) As Object
            If texto = "" AndAlso tipo IsNot GetType(String) Then Return Nothing
            Return Convert.ChangeType(texto, tipo)
        End Function

        ''' <summary>
        ''' Opens the editor on a cell that has a value type, unless EditStarting cancels.
        ''' </summary>
        Friend Sub StartEdit(ByVal p As Position)
            Dim cell = GetCell(p)
            If cell Is Nothing OrElse cell.ValueType Is Nothing OrElse editor IsNot Nothing Then Return
            Dim e As New CancelEventArgs
            Notify(p, "EditStarting", e)
            If e.Cancel Then Return
            posEdit = p
            editor = New TextBox With {.Bounds = CellRect(p), .Text = cell.DisplayText, .BorderStyle = BorderStyle.None, .Font = If(cell.View.Font, Font)}
            AddHandler editor.KeyDown, AddressOf EditorKeyDown
            AddHandler editor.Leave, Sub() EndEdit(False)
            Controls.Add(editor)
            editor.Focus()
            editor.SelectAll()
        End Sub

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                e.Handled = True
                EndEdit(e.KeyCode = Keys.Escape)
            End If
        End Sub

        ''' <summary>
        ''' Closes the editor; unless cancelled, the text converted to the cell's type becomes its value
        ''' and EditEnded follows. A text that does not convert is reported and the editor stays.
        ''' </summary>
        Friend Function EndEdit(ByVal cancelar As Boolean) As Boolean
            If editor Is Nothing Then Return True
            Dim ed = editor
            editor = Nothing
            If Not cancelar Then
                Dim valor As Object
                Try
                    valor = Converter(ed.Text, GetCell(posEdit).ValueType)
                Catch ex As Exception
                    editor = ed
                    OnUserException(New ExceptionEventArgs(New EndEditingException(ex)))
                    Return False
                End Try
                SetValue(posEdit, valor)
            End If
            Controls.Remove(ed)
            ed.Dispose()
            Focus()
            If Not cancelar Then Notify(posEdit, "EditEnded", EventArgs.Empty)
            Return True
        End Function

#End Region

    End Class

End Namespace

Namespace SourceGrid.Cells

    ''' <summary>
    ''' A cell: its value, its view and the controllers that get its events. A cell made with a value
    ''' type can be edited.
    ''' </summary>
    Public Class Cell
        Friend ReadOnly ValueType As Type
        Friend ReadOnly Controllers As New List(Of Controllers.CustomEvents)

        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Object, ByVal type As Type)
            Me.Value = value
            ValueType = type
        End Sub

        Public Property Value As Object
        Public Property View As New Views.Cell
        Public Property ColumnSpan As Integer = 1
        Public Property RowSpan As Integer = 1
        Public Property Tag As Object

        Public Sub AddController(ByVal controller As Controllers.CustomEvents)
            Controllers.Add(controller)
        End Sub

        Friend ReadOnly Property DisplayText As String
            Get
                Return Convert.ToString(Value)
            End Get
        End Property
    End Class

    Public Class ColumnHeader
        Inherits Cell

        Public Sub New(ByVal value As String)
            MyBase.New(value)
            View = New Views.Cell With {.BackColor = SystemColors.Control, .TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter}
        End Sub
    End Class

    Public Class RowHeader
        Inherits Cell

        Public Sub New(ByVal value As Object)
            MyBase.New(value)
            View = New Views.Cell With {.BackColor = SystemColors.Control}
        End Sub
    End Class

End Namespace

Namespace SourceGrid.Cells.Views

    ''' <summary>
    ''' How a cell is drawn: its background, font and alignment.
    ''' </summary>
    Public Class Cell
        Public Property BackColor As Color = Color.White
        Public Property Font As Font
        Public Property TextAlignment As DevAge.Drawing.ContentAlignment = DevAge.Drawing.ContentAlignment.MiddleLeft

        Public Property Background As DevAge.Drawing.VisualElements.BackgroundSolid
            Get
                Return New DevAge.Drawing.VisualElements.BackgroundSolid(BackColor)
            End Get
            Set(ByVal value As DevAge.Drawing.VisualElements.BackgroundSolid)
                BackColor = value.BackColor
            End Set
        End Property
    End Class

End Namespace

Namespace SourceGrid.Cells.Controllers

    ''' <summary>
    ''' A controller added to cells: raises the events of the cells it is on, with the cell's
    ''' CellContext as sender.
    ''' </summary>
    Public Class CustomEvents
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event FocusEntering As EventHandler
        Public Event FocusLeaving As EventHandler
        Public Event EditStarting As CancelEventHandler
        Public Event EditEnded As EventHandler
        Public Event ValueChanged As EventHandler
        Public Event MouseEnter As EventHandler
        Public Event MouseLeave As EventHandler
        Public Event KeyDown As KeyEventHandler

        Friend Sub Raise(ByVal evento As String, ByVal sender As CellContext, ByVal e As EventArgs)
            Select Case evento
                Case "Click" : RaiseEvent Click(sender, e)
                Case "DoubleClick" : RaiseEvent DoubleClick(sender, e)
                Case "FocusEntering" : RaiseEvent FocusEntering(sender, e)
                Case "FocusLeaving" : RaiseEvent FocusLeaving(sender, e)
                Case "EditStarting" : RaiseEvent EditStarting(sender, CType(e, CancelEventArgs))
                Case "EditEnded" : RaiseEvent EditEnded(sender, e)
                Case "ValueChanged" : RaiseEvent ValueChanged(sender, e)
                Case "MouseEnter" : RaiseEvent MouseEnter(sender, e)
                Case "MouseLeave" : RaiseEvent MouseLeave(sender, e)
                Case "KeyDown" : RaiseEvent KeyDown(sender, CType(e, KeyEventArgs))
            End Select
        End Sub
    End Class

End Namespace

Namespace SourceGrid.Selection

    ''' <summary>
    ''' The focused cell and the selected cells, widened to rows or columns by the grid's
    ''' SelectionMode.
    ''' </summary>
    Public Class SelectionBase
        Private ReadOnly grid As Grid
        Private ReadOnly selecionadas As New HashSet(Of Position)
        Private posAtiva As Position = Position.Empty

        Friend Sub New(ByVal grid As Grid)
            Me.grid = grid
        End Sub

        Public Event FocusRowEntered(ByVal sender As Object, ByVal e As RowEventArgs)
        Public Event FocusRowLeaving(ByVal sender As Object, ByVal e As RowCancelEventArgs)

        Public Property BackColor As Color = Color.FromArgb(60, SystemColors.Highlight)
        Public Property Border As New DevAge.Drawing.RectangleBorder(DashStyle.Solid)
        Public Property EnableMultiSelection As Boolean

        Public ReadOnly Property ActivePosition As Position
            Get
                Return posAtiva
            End Get
        End Property

        ''' <summary>
        ''' Moves the focus to the cell: the open edit ends, the old cell gets FocusLeaving, the old
        ''' row FocusRowLeaving (which may cancel the move), the new row FocusRowEntered and the new
        ''' cell FocusEntering. False when the cell is outside the grid or the move was cancelled.
        ''' </summary>
        Public Function Focus(ByVal p As Position, ByVal resetSelection As Boolean) As Boolean
            If grid.GetCell(p) Is Nothing AndAlso (p.Row < 0 OrElse p.Column < 0 OrElse p.Row >= grid.RowsCount OrElse p.Column >= grid.ColumnsCount) Then Return False
            If Not grid.EndEdit(False) Then Return False
            Dim anterior = posAtiva
            If Not p.Equals(anterior) Then
                grid.Notify(anterior, "FocusLeaving", EventArgs.Empty)
                If anterior.Row >= 0 AndAlso anterior.Row <> p.Row Then
                    Dim e As New RowCancelEventArgs
                    RaiseEvent FocusRowLeaving(Me, e)
                    If e.Cancel Then Return False
                End If
            End If
            posAtiva = p
            If resetSelection Then selecionadas.Clear()
            SelectRange(New Range(p.Row, p.Column, p.Row, p.Column), True)
            If Not p.Equals(anterior) Then
                If anterior.Row <> p.Row Then RaiseEvent FocusRowEntered(Me, New RowEventArgs(p.Row))
                grid.Notify(p, "FocusEntering", EventArgs.Empty)
            End If
            grid.Invalidate()
            Return True
        End Function

        Public Sub SelectRange(ByVal r As Range, ByVal [select] As Boolean)
            Dim intPrimeiraLinha As Integer = r.Start.Row, intUltimaLinha As Integer = r.End.Row
            Dim intPrimeiraColuna As Integer = r.Start.Column, intUltimaColuna As Integer = r.End.Column
            If grid.SelectionMode = GridSelectionMode.Row Then intPrimeiraColuna = 0 : intUltimaColuna = grid.ColumnsCount - 1
            If grid.SelectionMode = GridSelectionMode.Column Then intPrimeiraLinha = grid.FixedRows : intUltimaLinha = grid.RowsCount - 1
            For linha As Integer = intPrimeiraLinha To intUltimaLinha
                For coluna As Integer = intPrimeiraColuna To intUltimaColuna
                    If [select] Then selecionadas.Add(New Position(linha, coluna)) Else selecionadas.Remove(New Position(linha, coluna))
                Next
            Next
            grid.Invalidate()
        End Sub

        Public Function GetSelectionRegion() As RangeRegion
            Return New RangeRegion(selecionadas)
        End Function

        Friend Function IsSelected(ByVal p As Position) As Boolean
            Return selecionadas.Contains(p)
        End Function

        Friend Sub Clear()
            selecionadas.Clear()
        End Sub

        ''' <summary>
        ''' Follows rows inserted (count above 0) or removed (below 0) at the index; the focus on a
        ''' removed row is lost.
        ''' </summary>
        Friend Sub Shift(ByVal index As Integer, ByVal count As Integer)
            Dim mover = Function(p As Position) As Position
                            If p.Row < index Then Return p
                            If count < 0 AndAlso p.Row < index - count Then Return Position.Empty
                            Return New Position(p.Row + count, p.Column)
                        End Function
            Dim novas = selecionadas.Select(mover).Where(Function(p) p.Row >= 0).ToList
            selecionadas.Clear()
            selecionadas.UnionWith(novas)
            posAtiva = mover(posAtiva)
        End Sub
    End Class

End Namespace

Namespace SourceGrid.Exporter

    ''' <summary>
    ''' Prints a range of the grid: the header and title lines, the cells page by page (scaled to the
    ''' page width) and the footer; a tab parts a line's left, centre and right texts, and [PageNo]
    ''' and [PageCount] give the page and the number of pages.
    ''' </summary>
    Public Class GridPrintDocument
        Inherits PrintDocument

        Private ReadOnly grid As Grid
        Private intLinha, intPagina, intPaginas As Integer

        Public Sub New(ByVal grid As Grid)
            Me.grid = grid
            RangeToPrint = New Range(0, 0, grid.RowsCount - 1, grid.ColumnsCount - 1)
        End Sub

        Public Property RangeToPrint As Range
        Public Property PageHeaderText As String = ""
        Public Property PageTitleText As String = ""
        Public Property PageFooterText As String = ""

        Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            intLinha = RangeToPrint.Start.Row
            intPagina = 0
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim area = e.MarginBounds
            Dim g = e.Graphics
            Dim fonte = grid.Font
            Dim intAltura As Integer = Grid.RowHeight
            Dim colunas = Enumerable.Range(RangeToPrint.Start.Column, RangeToPrint.End.Column - RangeToPrint.Start.Column + 1).Where(Function(c) grid.Columns(c).Visible).ToList
            Dim intLargura As Integer = colunas.Sum(Function(c) grid.Columns(c).Width)
            Dim sngEscala As Single = If(intLargura > area.Width, CSng(area.Width / intLargura), 1.0F)
            Dim intPorPagina As Integer = Math.Max(1, CInt(Math.Floor((area.Height - 3 * intAltura) / (intAltura * sngEscala))))
            Dim intTotal As Integer = RangeToPrint.End.Row - RangeToPrint.Start.Row + 1
            intPaginas = Math.Max(1, CInt(Math.Ceiling(intTotal / intPorPagina)))
            intPagina += 1

            Texto(g, PageHeaderText, New Rectangle(area.X, area.Y, area.Width, intAltura), New Font(fonte, FontStyle.Bold))
            Texto(g, PageTitleText, New Rectangle(area.X, area.Y + intAltura, area.Width, intAltura), fonte)
            Texto(g, PageFooterText, New Rectangle(area.X, area.Bottom - intAltura, area.Width, intAltura), fonte)

            Dim estado = g.Save()
            g.TranslateTransform(area.X, area.Y + 2 * intAltura)
            g.ScaleTransform(sngEscala, sngEscala)
            Dim y As Integer = 0
            Dim intFim As Integer = Math.Min(RangeToPrint.End.Row, intLinha + intPorPagina - 1)
            For r As Integer = intLinha To intFim
                Dim x As Integer = 0
                For Each c In colunas
                    Dim rect As New Rectangle(x, y, grid.Columns(c).Width, intAltura)
                    Dim cell = grid.GetCell(New Position(r, c))
                    If cell IsNot Nothing Then
                        Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
                        If cell.View.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter Then sf.Alignment = StringAlignment.Center
                        If cell.View.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleRight Then sf.Alignment = StringAlignment.Far
                        g.DrawString(cell.DisplayText, If(cell.View.Font, fonte), Brushes.Black, rect, sf)
                    End If
                    g.DrawRectangle(Pens.Gray, rect)
                    x += rect.Width
                Next
                y += intAltura
            Next
            g.Restore(estado)

            intLinha = intFim + 1
            e.HasMorePages = intLinha <= RangeToPrint.End.Row
        End Sub

        Private Sub Texto(ByVal g As Graphics, ByVal texto As String, ByVal rect As Rectangle, ByVal fonte As Font)
            Dim partes = texto.Replace("[PageNo]", CStr(intPagina)).Replace("[PageCount]", CStr(intPaginas)).Split(vbTab(0))
            Dim alinhamentos = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            For i As Integer = 0 To Math.Min(partes.Length, 3) - 1
                g.DrawString(partes(i), fonte, Brushes.Black, rect, New StringFormat With {.Alignment = alinhamentos(i), .LineAlignment = StringAlignment.Center})
            Next
        End Sub
    End Class

End Namespace
