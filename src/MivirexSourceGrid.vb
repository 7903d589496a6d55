' Extends the SourceGrid Grid with a column-declaration workflow, typed cell filling, database
' load and write-back, formulas, conditional row colours and a context menu. Callers first add a
' fixed row and then declare columns with AddHeaderCol, which appends one entry per column to the
' parallel ArrayLists that later steps index by column number. Rows are then filled through
' TextMatrix or ReloadDatabase and laid out by Reload, which also captures the selection object
' that the edit styling uses. Cell controller events keep the current row, column and value, and
' drive formula recalculation, row colouring and per-column SQL hooks. Leaving an edited row fills
' SQLUpdate or SQLInsert with that row's values and runs it over ADODB.
Imports SourceGrid

Partial Public Class MivirexSourceGrid
    Inherits Grid

    ''' <summary>
    ''' Shown as the version entry in the Supervisor information dialog that GridInfo builds.
    ''' </summary>
    Public version As String = "2011.11.28"

#Region " ENUM "


    ''' <summary>
    ''' Stored per column by AddHeaderCol and mapped by SetMatrix to middle-left, middle-center or
    ''' middle-right text alignment for each data cell of that column.
    ''' </summary>
    Public Enum CellAlignment
        ''' <summary>Cell will be aligned to the left</summary>
        Left = 0
        ''' <summary>Cell will be aligned to the center</summary>
        Middle = 1
        ''' <summary>Cell will be aligned to the right</summary>
        Right = 2
    End Enum

    ''' <summary>
    ''' Read by SetMatrix whenever a value is DBNull. NullCell is the default because it is the
    ''' first member, and it falls through to the last branch, which leaves the position with no
    ''' cell at all.
    ''' </summary>
    Public Enum OnNullValueEnum
        ''' <summary>Mark cell as null cell </summary>
        NullCell
        ''' <summary>Set value to empty cell </summary>
        EmptyCell
        ''' <summary>Set value to Null </summary>
        NullValue
    End Enum

    ''' <summary>
    ''' Read by ReloadDatabase to pick the loader. ADODB is the default because it is the first
    ''' member.
    ''' </summary>
    Public Enum ReloadMethodEnum
        ADODB
        DataSource
    End Enum

#End Region

#Region " DELEGATES "

    ''' <summary>
    ''' Signatures for this class's public events. Inside the class these names hide the framework
    ''' delegates of the same name, which is why the menu handlers further down spell out
    ''' System.EventHandler.
    ''' </summary>
    Public Delegate Sub CancelEventHandler(ByVal sender As Object, ByVal e As CellCancelEventArgs)
    Public Delegate Sub EventHandler(ByVal sender As Object, ByVal e As CellClickEventArgs)
    Public Delegate Sub RowEventHandler(ByVal sender As Object, ByVal e As RowEventArgs)

#End Region

#Region " VARIÁVEIS INTERNAS "

    ''' <summary>
    ''' Count of fixed header rows added through AddFixedRow. Data rows start at this index in
    ''' ReloadADODB, Clear, GetCSVCol and RowSpan.
    ''' </summary>
    Private intFixedRows As Short
    Private intFixedCols As Short
    '
    ' Cabeçalho do grid
    '
    Private intHeadersRows As Short
    ''' <summary>
    ''' Next free header column index. AddHeaderCol advances it by 1, or by the span for a spanning
    ''' header, and SetMatrix rejects column indexes above it.
    ''' </summary>
    Private intHeadersCols As Short

#End Region

#Region " VARIÁVEIS PROPRIEDADE ENUMS "

    ''' <summary>
    ''' Set through OnNullValue and starts as NullCell.
    ''' </summary>
    Dim myNullValueCell As OnNullValueEnum
    Dim myReloadMethod As ReloadMethodEnum

#End Region

#Region " VARIÁVEIS PROPRIEDADE TIPO SRING "

    ''' <summary>
    ''' Opened by both ReloadADODB and AplicarUpdate as an ADODB connection string.
    ''' </summary>
    Private myConnString As String
    '
    ' Instrução original para carrgamento do grid
    '
    Private mySQL As String
    '
    ' Instrução SQL para a atualização do grid
    '
    Private mySQLUpdate As String
    '
    ' Instrução SQL para a montagem de nova linha
    '
    Private mySQLInsert As String

#End Region

#Region " VARIÁVEIS PROPRIEDADE TIPO CHARCASING "

    ''' <summary>
    ''' Applied in Cell_CellEndEdit. Lower or Upper rewrites the edited text in that case, and
    ''' Normal, the default, writes it back formatted only.
    ''' </summary>
    Private myCharCase As CharacterCasing

#End Region

#Region " VARIÁVEIS PROPRIEDADE SELECTION "

    ''' <summary>
    ''' Assigned only in Reload from the grid's Selection. The edit styling in the value-changed,
    ''' row-focus, RowEdit and write-back handlers goes through it, so Reload must have run before
    ''' those handlers fire.
    ''' </summary>
    Private mySelection As SourceGrid.Selection.SelectionBase
    ''' <summary>
    ''' The default selection back colour. Reload captures it once, while it still equals an unset
    ''' Color, and row entry or a successful save restores it.
    ''' </summary>
    Private mySelColorDef As Color

#End Region

#Region " VARIÁVEIS PROPRIEDADE FONT "

    Private myHeaderFont As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
    Private myCellFont As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)

#End Region

#Region " VARIÁVEIS ARRAYLIST "

    ''' <summary>
    ''' Parallel per-column lists. For every named column, AddHeaderCol appends one entry to each
    ''' list, so the list index is the column number, and ClearArrays empties them together. They
    ''' only line up with column numbers while every named header spans one column, because a
    ''' spanning header adds one entry but advances the column index by its span. A width of 0 here
    ''' makes Reload autosize the column.
    ''' </summary>
    Private arrColSize As New ArrayList
    ''' <summary>
    ''' Holds the ColVisible flag passed to AddHeaderCol, where True means shown. ReocultarColunas
    ''' restores column visibility from it.
    ''' </summary>
    Private arrColHidden As New ArrayList
    Private arrCellAlign As New ArrayList
    ''' <summary>
    ''' Format strings used by ValuesFormatted and ValuesInserted. An empty entry means no
    ''' formatting.
    ''' </summary>
    Private arrCellFormat As New ArrayList
    ''' <summary>
    ''' The TypeCode declared for each column. It decides formatting, the cell editor type, the
    ''' parsing in formulas and conditions, defaults for new rows and the numeric rewriting in
    ''' AplicarUpdate.
    ''' </summary>
    Private arrCellType As New ArrayList
    ''' <summary>
    ''' The .NET type handed to editable typed cells so that their editor parses input as that type.
    ''' All integer TypeCodes map to Integer.
    ''' </summary>
    Private arrCellSystemType As New ArrayList
    Private arrCellReadOnly As New ArrayList
    ''' <summary>
    ''' Entries of {column, true value, false value} added by SelCell, and toggled on each cell
    ''' click by SetSellCell.
    ''' </summary>
    Private arrSelCell As New ArrayList
    ''' <summary>
    ''' Entries of {target column, spaced formula} added by AddFormula, and run in order by
    ''' StartFormula.
    ''' </summary>
    Private arrFormulas As New ArrayList
    Private arrColBackColor As New ArrayList
    ''' <summary>
    ''' Holds "S" for a column referenced by some formula and "N" otherwise. A value change in an
    ''' "S" column reruns every formula.
    ''' </summary>
    Private arrCellTrigger As New ArrayList
    ''' <summary>
    ''' Entries of {expression, true colour, false colour} from RowColorIIf. ClearArrays leaves them
    ''' alone, so they survive Reset and AddFixedRow.
    ''' </summary>
    Private arrLineColorIIF As New ArrayList
    ''' <summary>
    ''' Entries of {column, query} from AddCellSQL. VerificaQuery looks them up after each edit.
    ''' </summary>
    Private arrCellEndEdit As New ArrayList

#End Region

#Region " VARIÁVEIS PROPRIEDADES BOOLEAN "

    Private blnAcceptsReturn As Boolean
    ''' <summary>
    ''' Set by Row_UserDeletingRow when a handler of UserDeletingRow throws. RowDelete then keeps
    ''' the row.
    ''' </summary>
    Private blnAbort As Boolean
    ''' <summary>
    ''' Enables the Linha &gt; Excluir menu entry each time the menu opens.
    ''' </summary>
    Private blnDeleteRows As Boolean
    ''' <summary>
    ''' Enables the three Linha insert entries each time the menu opens.
    ''' </summary>
    Private blnInsertRows As Boolean
    Private blnReloadDatabase As Boolean
    ''' <summary>
    ''' Cleared by RowSpan and restored by Clear and New. Sorting runs only while both this flag and
    ''' blnSortRows are True.
    ''' </summary>
    Private blnSortable As Boolean
    ''' <summary>
    ''' Set at every edit end. AplicarUpdate reads it to decide whether the row needs writing, and
    ''' clears it only once a write query is about to be built.
    ''' </summary>
    Private blnCellEdited As Boolean
    Private blnBusy As Boolean
    Private blnSortRows As Boolean = True
    Private blnEnterToTAB As Boolean = True
    Private blnAutoToolTip As Boolean = True
    ''' <summary>
    ''' When True, every EditStarting is cancelled before the CellBeginEdit handlers run.
    ''' </summary>
    Private blnLocked As Boolean
    ''' <summary>
    ''' When True, a value change marks the selection with a dotted border on translucent lime. It
    ''' stays that way until AplicarUpdate restores the style.
    ''' </summary>
    Private blnChangeRowStyle As Boolean = True
#End Region

#Region " VARIÁVEIS PROPRIEDADE DE COR "

    Private myRowBackColor As Color = Color.White

#End Region

#Region " VARIÁVEIS COMPARTILHADAS "

    ''' <summary>
    ''' Each grid keeps its own current position, value and new-row flag. Current reads them from
    ''' GradeAtual, the grid whose cell last took focus.
    ''' </summary>
    Private CurrentRow As Integer
    Private CurrentCol As Integer
    ''' <summary>
    ''' Index of a row made by one of the insert methods. A value above 0 makes AplicarUpdate use
    ''' SQLInsert and then reset it to 0, so a new row at index 0 is written with SQLUpdate.
    ''' </summary>
    Private CurrentRowNew As Integer
    Private CurrentValue As Object
    ''' <summary>
    ''' Set equal to CurrentValue in SetCurrentvalues, that is, when focus enters a cell or an edit
    ''' starts. A value change does not update it, so events get the value from before the edit as
    ''' ValueOld.
    ''' </summary>
    Private CurrentValueOld As Object
    ''' <summary>
    ''' Set by RowInsert. If the new row is left without any edit, AplicarUpdate removes it.
    ''' </summary>
    Private blnNewRow As Boolean
    ''' <summary>
    ''' Shared by every instance. It points at the last grid constructed or the last grid whose cell
    ''' ran SetCurrentvalues, and Current reads from it.
    ''' </summary>
    Private Shared GradeAtual As MivirexSourceGrid
#End Region

#Region " VARIÁVEIS DE TIPO STRING "

    ''' <summary>
    ''' Text of the cell when focus last entered it or an edit started. A value change sets it back
    ''' to Nothing.
    ''' </summary>
    Private strTextOld As String

#End Region

#Region " NEW() "

    Sub New()

        ' A new grid has no current cell, and Current reads it until a cell takes focus.
        GradeAtual = Me
        CurrentRow = -1
        CurrentCol = -1
        CurrentValue = DBNull.Value

        intHeadersRows = 0
        intFixedCols = 0
        intFixedRows = 0

        With Me
            ' GetMenu fills this grid's own CM field and returns it, so each grid has its own menu
            ' instance.
            .ContextMenuStrip = GetMenu()
            ' The paste, cut and delete modes let the grid handle the Ctrl+C that the copy menu
            ' actions send.
            .ClipboardMode =
                SourceGrid.ClipboardMode.Copy Or SourceGrid.ClipboardMode.Paste Or SourceGrid.ClipboardMode.Cut Or SourceGrid.ClipboardMode.Delete
        End With

        ClearArrays()

        ' Sorting starts enabled, and RowSpan is what turns it off.
        blnSortable = True

    End Sub

#End Region

#Region " PROPRIEDADES "

#Region " PROPRIEDADES TUDO "

#Region " PROPRIEDADE DE VALOR DA CELULA "

    ''' <summary>
    ''' This is the default property, so grid(row, col) reads or writes a cell. A read returns the
    ''' cell's Value, or Nothing for an empty or out-of-range position. A write rebuilds the cell
    ''' through SetMatrix on a white background. A call written as Me(row, col, 0) resolves here
    ''' with ColSpan 0, which applies no span.
    ''' </summary>
    Default Public Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer, Optional ByVal ColSpan As Short = Nothing) As Object
        Get
            Return GetMatrix(Row, Col)
        End Get
        Set(ByVal value As Object)
            SetMatrix(Row, Col, value, Color.White, ColSpan)
        End Set
    End Property

    ''' <summary>
    ''' Same as the default overload, but the rebuilt cell gets CellColor as its background.
    ''' </summary>
    Default Public Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer, ByVal CellColor As Color, Optional ByVal ColSpan As Short = Nothing) As Object
        Get
            Return GetMatrix(Row, Col)
        End Get
        Set(ByVal value As Object)
            SetMatrix(Row, Col, value, CellColor, ColSpan)
        End Set
    End Property

#End Region

#Region " MARCA COR LINHA "

    ''' <summary>Use este para pintar a linha</summary>
    Property RowBackColor() As Color
        Get
            Return myRowBackColor
        End Get
        Set(ByVal value As Color)
            myRowBackColor = value
        End Set
    End Property

#End Region

#End Region

#Region " PROPRIEDADES DE COMPORTAMENTO "
    ''' <summary>
    ''' Read by StartMenuClick each time the context menu opens.
    ''' </summary>
    Property AllowDeleteRows() As Boolean
        Get
            Return blnDeleteRows
        End Get
        Set(ByVal value As Boolean)
            blnDeleteRows = value
        End Set
    End Property

    Property AllowInsertRows() As Boolean
        Get
            Return blnInsertRows
        End Get
        Set(ByVal value As Boolean)
            blnInsertRows = value
        End Set
    End Property

    ''' <summary>
    ''' This property is untyped. The setter runs CBool, so a value that can't convert throws, and
    ''' nothing else reads the flag.
    ''' </summary>
    Property AllowReloadDatabase()
        Get
            Return blnReloadDatabase
        End Get
        Set(ByVal value)
            blnReloadDatabase = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the base FixedRows. AddFixedRow keeps it in step with intFixedRows through this
    ''' setter.
    ''' </summary>
    Friend WriteOnly Property SetFixedRows
        Set(ByVal value)
            FixedRows = CInt(value)
        End Set
    End Property

    Property AcceptsReturn() As Boolean
        Get
            Return blnAcceptsReturn
        End Get
        Set(ByVal value As Boolean)
            blnAcceptsReturn = value
        End Set
    End Property

    ''' <summary>
    ''' When True, the default, Enter moves focus to the same column one row down, handled in
    ''' Cell_KeyPress. On the last row focus stays put.
    ''' </summary>
    Property EnterToTAB() As Boolean
        Get
            Return blnEnterToTAB
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTAB = value
        End Set
    End Property

    ''' <summary>
    ''' Text the cell held when focus entered it or editing began, or Nothing once its value has
    ''' changed.
    ''' </summary>
    ReadOnly Property TextOld() As String
        Get
            Return strTextOld
        End Get
    End Property

#End Region

#Region " PROPRIEDADES VARIAS "

    ''' <summary>
    ''' Sorting happens only when this is True and RowSpan has not disabled it.
    ''' </summary>
    Property SortRows() As Boolean
        Get
            Return blnSortRows
        End Get
        Set(ByVal value As Boolean)
            blnSortRows = value
        End Set
    End Property

    ''' <summary>
    ''' When True, hovering a cell shows its display text as the grid tooltip.
    ''' </summary>
    Property AutoToolTip() As Boolean
        Get
            Return blnAutoToolTip
        End Get
        Set(ByVal value As Boolean)
            blnAutoToolTip = value
        End Set
    End Property

    Property CharacterCasing() As CharacterCasing
        Get
            Return myCharCase
        End Get
        Set(ByVal value As CharacterCasing)
            myCharCase = value
        End Set
    End Property

    Property Locked() As Boolean
        Get
            Return blnLocked
        End Get
        Set(ByVal value As Boolean)
            blnLocked = value
        End Set
    End Property

    Property ChangeRowStyle() As Boolean
        Get
            Return blnChangeRowStyle
        End Get
        Set(ByVal value As Boolean)
            blnChangeRowStyle = value
        End Set
    End Property

#End Region

#Region " FUNÇÕES INTERNAS "

    ''' <summary>
    ''' Obtem o valor da celula
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Col"></param>
    ''' <returns>Retorna o valor da célula de acordo coma linha e coluna</returns>
    ''' <remarks></remarks>
    Private Function GetMatrix(ByVal Row As Integer, ByVal Col As Integer) As Object
        ' Any failure gives Nothing instead of an exception. An index outside the grid fails, and
        ' so does an empty position, because reading Value from a missing cell throws.
        Try
            Return Me.Item(Row, Col).Value
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region " FUNÇÕES PÚBLICAS TUDO "

    ''' <summary>
    ''' Seta o valor da celula
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Col"></param>
    ''' <param name="Value"></param>
    ''' <param name="CellColor"></param>
    ''' <param name="ColSpan"></param>
    ''' <remarks></remarks>
    Private Sub SetMatrix(ByVal Row As Integer, ByVal Col As Integer, ByVal Value As Object, ByVal CellColor As Color, ByVal ColSpan As Short)
        ' Builds a brand-new cell at Row, Col on each call, so any earlier controller, span or
        ' view on that position is replaced.
        Try
            Dim Cell As SourceGrid.Cells.Views.Cell
            Dim barType As Type

            ' Rejects columns beyond the declared header count, so headers must be declared with
            ' AddHeaderCol before any data is written.
            If Col > intHeadersCols Then
                Throw New Exception("Você está inserindo mais colunas do que cabeçalhos de coluna no grid.")
            End If

            ' Each cell gets its own view, so recolouring one cell later does not change the
            ' others.
            Cell = New SourceGrid.Cells.Views.Cell
            Cell.BackColor = CellColor
            Cell.Font = myCellFont

            ' arrCellAlign must hold an entry for Col. A missing entry throws, and the Catch below
            ' rethrows it.
            Select Case arrCellAlign(Col)
                Case CellAlignment.Left
                    Cell.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleLeft

                Case CellAlignment.Middle
                    Cell.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter

                Case CellAlignment.Right
                    Cell.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleRight
            End Select

            If Value Is DBNull.Value Then
                If myNullValueCell = OnNullValueEnum.EmptyCell Then
                    Me.Item(Row, Col) = New Cells.Cell("")
                    Me.Item(Row, Col).View = Cell

                ElseIf myNullValueCell = OnNullValueEnum.NullValue Then
                    Me.Item(Row, Col) = New Cells.Cell("<NULL>")
                    Me.Item(Row, Col).View = Cell
                    Me.Item(Row, Col).AddController(MeCellEvents)

                Else
                    ' This is the NullCell case, the default. The position is left empty, so later
                    ' code that skips Nothing cells also skips it.
                    Me.Item(Row, Col) = Nothing
                End If

            ElseIf intHeadersRows > 0 And Col < intHeadersRows Then
                ' Reached only for non-null values, when AddHeaderRow has been called and Col is
                ' below the number of header rows. The value becomes a row-header cell without the
                ' shared cell events.
                Me.Item(Row, Col) = New Cells.RowHeader(Value)

            Else
                ' Editable columns with a declared type other than DBNull or Object get a cell
                ' typed with the stored system type. Read-only and untyped columns get a cell
                ' built from the formatted value alone.
                If arrCellReadOnly(Col) = False Then
                    Select Case arrCellType(Col)
                        Case TypeCode.DBNull, TypeCode.Object
                            Me.Item(Row, Col) = New Cells.Cell(ValuesFormatted(CShort(Col), Value))
                        Case Else
                            barType = CType(arrCellSystemType(Col), Type)
                            Me.Item(Row, Col) = New Cells.Cell(ValuesFormatted(CShort(Col), Value), barType)
                    End Select
                Else
                    Me.Item(Row, Col) = New Cells.Cell(ValuesFormatted(CShort(Col), Value))
                End If

                ' A ColSpan of 0, the default, leaves the new cell at its normal single-column
                ' width.
                If ColSpan > 0 Then Me.Item(Row, Col).ColumnSpan = ColSpan

                Me.Item(Row, Col).View.BackColor = CellColor
                ' The view already carries CellColor and the cell font, so this replaces whatever
                ' view the constructor made.
                Me.Item(Row, Col).View = Cell
                ' Routes this cell's focus, click, edit, value-change, key and mouse events to the
                ' MeCellEvents handlers below.
                Me.Item(Row, Col).AddController(MeCellEvents)
            End If
        Catch ex As Exception
            ' Rethrows with the message text only. The original exception type and stack trace are
            ' not kept.
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Formata a célula para uma determinada cor. Função joga lixo !
    ''' A idéia é formatar uma célula sem ter que desformatar a tabela inteira
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Col"></param>
    ''' <param name="CellColor"></param>
    ''' <remarks></remarks>
    Public Sub CellColor(ByVal Row As Integer, ByVal Col As Integer, ByVal CellColor As Color)
        ' Recolours one existing cell by changing its current view, so its value and controllers
        ' stay. An empty position is left alone.
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            If Not (Me.Item(Row, Col) Is Nothing) Then
                ' The cast expects a Cells.Views.Cell view, which is what cells written by
                ' SetMatrix carry.
                Cell = CType(Me.Item(Row, Col).View, SourceGrid.Cells.Views.Cell)
                Cell.BackColor = CellColor
                Me.Item(Row, Col).View = Cell
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the column's format string by converting Value to the column's declared type and
    ''' calling Format. Empty values, columns with no format and types not listed pass through
    ''' unchanged. For example, with format "0.00" on a Decimal column, 3.5 becomes 3.50 with the
    ''' current culture's decimal separator. All three integer types go through CInt, so a value
    ''' beyond the Int32 range fails to convert and is rethrown.
    ''' </summary>
    Private Function ValuesFormatted(ByVal Col As Short, ByVal Value As Object) As Object
        Try
            If IsEmpty(Value) Then Return Value

            If IsEmpty(arrCellFormat(Col)) Then Return Value

            Select Case arrCellType(Col)
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                    Return Format(CInt(Value), CStr(arrCellFormat(Col)))

                Case TypeCode.Decimal
                    Return Format(CDec(Value), CStr(arrCellFormat(Col)))

                Case TypeCode.Double
                    Return Format(CDbl(Value), CStr(arrCellFormat(Col)))

                Case TypeCode.Single
                    Return Format(CSng(Value), CStr(arrCellFormat(Col)))

                Case TypeCode.DateTime
                    Return Format(CDate(Value), CStr(arrCellFormat(Col)))

                Case Else
                    Return Value
            End Select
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lays out the grid after data changes. A stored width of 0 autosizes the column to its text,
    ''' and any other width is set directly. It then refocuses the last current cell and captures
    ''' the selection object.
    ''' </summary>
    Sub Reload()
        Dim Col As Integer
        Try
            Dim fixedColor As Color
            For Col = 0 To arrColSize.Count - 1
                If arrColSize(Col) = 0 Then
                    ColumnAutosize(Col)
                Else
                    Columns(Col).Width = CInt(arrColSize(Col))
                End If
            Next


            SetCellFocus(CShort(CurrentRow), CShort(CurrentCol))
            Me.PerformLayout()

            mySelection = Me.Selection
            ' fixedColor is never assigned, so it stays an empty Color. The comparison is
            ' therefore true only until the first Reload has stored the selection's own back
            ' colour, and later calls keep that first value.
            If mySelColorDef = fixedColor Then
                mySelColorDef = mySelection.BackColor
            End If
        Catch ex As Exception
            ' Prefixes the message with the column the loop reached, which is the failing column
            ' when the width step throws.
            Throw New Exception("col: " & CStr(Col) & " - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the width to the widest text plus 6 pixels. Each non-empty cell, fixed rows included,
    ''' is measured in the cell font after TrataNull turns its value into a string. A column with no
    ''' cells ends up 6 pixels wide.
    ''' </summary>
    Friend Sub ColumnAutosize(ByVal Col As Integer)
        '
        ' Redefine a largura da coluna de acordo com o conteudo
        '
        Dim Row As Integer
        Dim intWidth As Integer
        Dim sizezinho As Size
        Dim Generator As System.Windows.Forms.TextRenderer = Nothing

        ' An index past the last column is ignored, not reported.
        If Col >= Me.ColumnsCount Then Exit Sub

        With Me
            For Row = 0 To .RowsCount - 1
                If Not (.Item(Row, Col) Is Nothing) Then
                    sizezinho = System.Windows.Forms.TextRenderer.MeasureText(CStr(TrataNull(.Item(Row, Col).Value, TypeCode.String, "")), myCellFont)
                    If sizezinho.Width > intWidth Then intWidth = sizezinho.Width
                End If
            Next
            .Columns(Col).Width = intWidth + 6
        End With
    End Sub


    ''' <summary>Retorna o número de vezes que um determinado valor aparece na tabela, em uma determinada coluna</summary>
    ''' <param name="Col">Coluna a ser verificada</param>
    ''' <param name="Value">Valor a ser procurado e contado</param>
    ''' <returns></returns>
    Function Find(ByVal Col As Short, ByVal Value As Object) As Short
        Dim Occurs As Integer

        With Me
            For Row As Integer = 0 To .RowsCount - 1
                If .TextMatrix(Row, CInt(Col)) = Value Then Occurs += 1
            Next
        End With

        Return CShort(Occurs)
    End Function

    ''' <summary>Remove todas as linhas, limpa as formatações e recria as colunas</summary>
    ''' <remarks></remarks>
    Sub Reset()
        ' Drops every row, fixed ones included, and the column metadata, but leaves the column
        ' count and the base FixedRows as they are. Headers must be declared again with
        ' AddFixedRow and AddHeaderCol.
        intFixedRows = 0
        intFixedCols = 0
        intHeadersRows = 0
        intHeadersCols = 0

        If RowsCount > 0 Then Rows.RemoveRange(0, RowsCount)
        ClearArrays()
    End Sub

    ''' <summary>Limpa todos os ARRAYLIST podendo variar de tamanho</summary>
    Private Sub ClearArrays()
        arrColSize.Clear()
        arrColHidden.Clear()
        arrCellAlign.Clear()
        arrCellFormat.Clear()
        arrCellType.Clear()
        arrCellSystemType.Clear()
        arrCellReadOnly.Clear()
        arrSelCell.Clear()
        arrFormulas.Clear()
        arrColBackColor.Clear()
        arrCellTrigger.Clear()

        '// Estes não limpamos aqui, mas somente se explicitamente chamados:
        '// arrLineColorIIF e arrCellEndEdit
    End Sub

#End Region

#Region " FUNÇÕES PÚBLICAS EXTRAS "

    ''' <summary>
    ''' Retorna o menu padrão do grid
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMenu() As ContextMenuStrip

        '
        ' Menu SELEÇÃO
        '
        Dim tipoSelecao As New ToolStripMenuItem("Seleção")
        With tipoSelecao
            .Tag = "Selection"
            .DropDown.Items.Add("Copiar", Nothing, mnuSelecaoCopiar).Tag = "SelectionCopy"
            .DropDown.Items.Add("Imprimir", Nothing, mnuSelecaoImprimir).Tag = "SelectionPrint"
            .DropDown.Items.Add("Colorir", Nothing, mnuSelecaoColorir).Tag = "SelectionColor"
        End With

        '
        ' Menu SUPERVISOR
        '
        Dim supervisor As New ToolStripMenuItem("Supervisor")
        With supervisor
            .Tag = "Supervisor"
            .DropDown.Items.Add("Informações", Nothing, mnuSupervisorInformacoes).Tag = "SupervisorInfo"
            .DropDown.Items.Add("Mostrar Ocultas", Nothing, mnuSupervisorMostrarOcultas).Tag = "SupervisorShow"
            .DropDown.Items.Add("Reocultar colunas", Nothing, mnuSupervisorReocultar).Tag = "SupervisorHidden"
        End With

        '
        ' Menu TUDO
        '
        Dim tudo As New ToolStripMenuItem("Tudo")
        With tudo
            .Tag = "All"
            .DropDown.Items.Add("Copiar", Nothing, mnuTudoCopiar).Tag = "AllCopy"
            .DropDown.Items.Add("Imprimir", Nothing, mnuTudoImprimir).Tag = "AllPrint"
        End With

        '
        ' Menu EXPORTAR
        '
        Dim exportar As New ToolStripMenuItem("Exportar")
        With exportar
            .Tag = "Export"
            .DropDown.Items.Add("Excel", Nothing, mnuExportarExcel).Tag = "ExportExcel"
        End With

        '
        ' Menu LINHA
        '
        Dim linha As New ToolStripMenuItem("Linha")
        With linha
            .Tag = "Line"
            .DropDown.Items.Add("Excluir", Nothing, mnuLinhaExcluir).Tag = "LineDel"
            .DropDown.Items.Add("Inserir Acima", Nothing, mnuLinhaInserirAcima).Tag = "LineInsertBefore"
            .DropDown.Items.Add("Inserir Abaixo", Nothing, mnuLinhaInserirAbaixo).Tag = "LineInsertAfter"
            .DropDown.Items.Add("Inserir Final", Nothing, mnuLinhaFinal).Tag = "LineInsertBottom"
        End With

        '
        ' Menu TIPO SELECAO
        '
        Dim tipoSelecaomodo As New ToolStripMenuItem("Tipo Seleção")
        With tipoSelecaomodo
            .DropDown.Items.Add("Multipla", Nothing, mnuSelectionMulti)
            .DropDown.Items.Add("Por Linha", Nothing, mnuSelectionByRow)
            .DropDown.Items.Add("Por Coluna", Nothing, mnuSelectionByCol)
            .DropDown.Items.Add("Por Célula", Nothing, mnuSelectionByCell)
        End With

        ' Clearing first keeps a second call from appending a duplicate set of entries to the same
        ' CM.
        CM.Items.Clear()
        CM.Items.Add("Atualizar Dados", Nothing, mnuAtualizar).Tag = "Update"
        CM.Items.Add("-")
        CM.Items.Add(linha)
        CM.Items.Add("-")
        CM.Items.Add(tipoSelecao)
        CM.Items.Add(tudo)
        CM.Items.Add(exportar)
        CM.Items.Add(tipoSelecaomodo)
        CM.Items.Add(supervisor)

        Return CM

    End Function

    ''' <summary>
    ''' Este é exclusivo para selects do tipo> select .... where id_tabela in (1,2,3)
    ''' </summary>
    Function GetCSVCol(ByVal Col As Short) As String
        Dim Row As Short
        Dim strCol As String = ""
        With Me
            For Row = intFixedRows To .RowsCount - 1
                strCol &= ", " & .TextMatrix(Row, CInt(Col))
            Next
        End With
        If Not IsEmpty(strCol) Then strCol = Mid(strCol, 2)
        Return strCol
    End Function

#Region " FUNÇÕES NAO TESTADAS "

    ''' <summary>Remove todas as linhas menos as fixas.</summary>
    Sub Clear()
        ' Re-enables sorting that RowSpan switched off, even when no rows are removed.
        Me.blnSortable = True
        If Me.RowsCount <= intFixedRows Then Exit Sub

        ' Removes only rows below the fixed rows. The column metadata and headers stay, so
        ' ReloadDatabase can refill the same layout.
        Rows.RemoveRange(CInt(intFixedRows), RowsCount - CInt(intFixedRows))
    End Sub

    ''' <summary>
    ''' Each call adds one fixed row, restarts header columns at 0 and empties the column metadata.
    ''' Columns must therefore be declared again with AddHeaderCol after every AddFixedRow, and the
    ''' new headers go into the newest fixed row.
    ''' </summary>
    Sub AddFixedRow()
        intFixedRows += CShort(1)
        intHeadersCols = 0

        SetFixedRows = intFixedRows

        ClearArrays()
    End Sub
    '
    Sub AddFixedCol()
        ' Keeps intFixedCols in step with the base FixedColumns. ColSpan reads intFixedCols to
        ' reject merges that start inside fixed columns.
        intFixedCols += CShort(1)
        FixedColumns = intFixedCols
    End Sub

#End Region

    Sub AddHeaderCol(Optional ByVal ColumnName As String = "<NULL>",
                     Optional ByVal ColSpan As Short = Nothing, Optional ByVal RowSpan As Short = Nothing,
                     Optional ByVal ColumnTag As String = "", Optional ByVal ColVisible As Boolean = True,
                     Optional ByVal ColAlignment As CellAlignment = CellAlignment.Left,
                     Optional ByVal CellType As TypeCode = TypeCode.DBNull,
                     Optional ByVal CellFormat As String = "", Optional ByVal CellReadOnly As Boolean = True,
                     Optional ByVal ColWidth As Short = Nothing)

        ' AddHeaderCol writes into the last fixed row, index intFixedRows - 1, so at least one
        ' AddFixedRow must come first.
        If intFixedRows - 1 < 0 Then
            Throw New Exception("Antes de usar [].AddHeaderCol(...) Use [].AddFixedRow()")
        End If
        Dim Col As Short
        Dim Row As Short = intFixedRows - 1
        Col = intHeadersCols

        Dim Cell As New SourceGrid.Cells.Views.Cell

        Cell.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
        Cell.Background = New DevAge.Drawing.VisualElements.BackgroundSolid(Color.WhiteSmoke)
        Cell.Font = myHeaderFont

        Dim Total As Short

        ' A span of 0 or 1 needs one more column, and a larger span needs that many. For example,
        ' with 2 columns declared and ColSpan 3, Total is 5 and the header at column 2 covers
        ' columns 2 to 4.
        Select Case ColSpan
            Case 0 To 1
                Total = intHeadersCols + 1

            Case Is > 1
                Total = intHeadersCols + ColSpan
        End Select

        ' The grid never shrinks below its current column count here.
        If Total < ColumnsCount Then Total = CShort(ColumnsCount)

        Dim totalRows As Short
        ' Redim sets the row count to the larger of intFixedRows and RowSpan, so rows beyond that
        ' count do not survive a header declaration.
        totalRows = CShort(IIf(intFixedRows < RowSpan, RowSpan, intFixedRows))
        Me.Redim(totalRows, Total)

        ' A name of "<NULL>" reserves columns without a header cell or any metadata entries, while
        ' intHeadersCols below still advances.
        If ColumnName <> "<NULL>" Then
            Me.Item(Row, Col) = New Cells.ColumnHeader(ColumnName)

            If ColSpan > 0 Then Me.Item(Row, Col).ColumnSpan = ColSpan
            If RowSpan > 0 Then Me.Item(Row, Col).RowSpan = RowSpan

            Me.Item(Row, Col).Tag = ColumnTag

            Me.Item(Row, Col).View.TextAlignment = DevAge.Drawing.ContentAlignment.MiddleCenter
            Me.Item(Row, Col).View.Font = myHeaderFont

            Me.Item(Row, Col).AddController(MeHeaderEvents)

            Me.Columns(CInt(Col)).Visible = ColVisible

            ' The system type chosen here is what SetMatrix later passes to editable typed cells.
            Select Case CellType
                Case TypeCode.Single
                    arrCellSystemType.Add(GetType(Single))
                Case TypeCode.Decimal
                    arrCellSystemType.Add(GetType(Decimal))
                Case TypeCode.Double
                    arrCellSystemType.Add(GetType(Double))
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                    arrCellSystemType.Add(GetType(Integer))
                Case TypeCode.DateTime
                    arrCellSystemType.Add(GetType(Date))
                Case Else
                    arrCellSystemType.Add(GetType(String))
            End Select

            arrColSize.Add(ColWidth)
            arrCellAlign.Add(ColAlignment)
            arrCellType.Add(CellType)
            arrCellFormat.Add(CellFormat)
            arrCellReadOnly.Add(CellReadOnly)
            arrColHidden.Add(ColVisible)
            arrColBackColor.Add(Color.White)
            ' Starts every column as "N". SetFormulaCol switches columns that a formula references
            ' to "S".
            arrCellTrigger.Add("N")
        End If

        Select Case ColSpan
            Case 0 To 1
                intHeadersCols = CShort(intHeadersCols + 1)
            Case Is > 1
                intHeadersCols = CShort(intHeadersCols + ColSpan)
        End Select
    End Sub

    Sub AddHeaderRow()
        ' SetMatrix reads this count, and columns whose index is below it become row headers.
        intHeadersRows = CShort(intHeadersRows + 1)
    End Sub

    Sub AddRow()
        ' Appends one empty row with no cells at the end.
        Rows.Insert(RowsCount)
    End Sub


    ''' <summary>
    ''' Pads the four operators with spaces so that SetFormulaCol can split the formula on spaces.
    ''' For example "[5]=[3]*[4]" is stored for column 5 as "[3] * [4]" when Formula is "[3]*[4]". A
    ''' minus sign is padded too, so a negative literal such as -1 becomes " - 1". The referenced
    ''' columns must already have metadata, because marking them indexes arrCellTrigger.
    ''' </summary>
    Sub AddFormula(ByVal Col As Short, ByVal Formula As String)
        Try
            Dim strNewFormula As String
            Dim arrX() As Object

            strNewFormula = Formula
            strNewFormula = Replace(strNewFormula, "+", " + ")
            strNewFormula = Replace(strNewFormula, "-", " - ")
            strNewFormula = Replace(strNewFormula, "*", " * ")
            strNewFormula = Replace(strNewFormula, "/", " / ")

            arrX = New Object() {Col, strNewFormula}
            arrFormulas.Add(arrX)

            SetFormulaCol(strNewFormula)
        Catch ex As Exception
            Throw New Exception("AddFormula gerou uma exceção!" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stores one query for Col. VerificaQuery runs the first query whose column matches after each
    ''' edit of that column.
    ''' </summary>
    Sub AddCellSQL(ByVal Col As Short, ByVal Query As String)
        Dim arrX() As Object

        Try
            arrX = New Object() {Col, Query}
            arrCellEndEdit.Add(arrX)

        Catch ex As Exception
            Throw New Exception("AddCellSQL gerou uma exceção!" & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>Define campos de uma formula</summary>
    ''' <param name="Formula">Formula</param>
    ''' <remarks>basta dimensinar em [] a coluna com a formula.
    ''' espaço é obrigatório entre variáveis, exemplo:
    ''' [3] * [4] / [5]
    ''' </remarks>
    Private Sub SetFormulaCol(ByVal Formula As String)
        Dim Col As Integer
        Dim arr As Array

        Try
            ' Only tokens containing both "[" and "]" are treated as column references. Operators
            ' and plain numbers are skipped.
            arr = Split(Formula, " ")
            For i As Integer = 0 To arr.Length - 1
                If arr(i) = "+" _
                Or arr(i) = "-" _
                Or arr(i) = "*" _
                Or arr(i) = "/" Then

                ElseIf InStr(arr(i), "[") > 0 And InStr(arr(i), "]") > 0 Then
                    Col = CInt(CNum(arr(i)))
                    ' An index past the declared columns throws, and the Catch below reports it as
                    ' a formula declared before its column.
                    arrCellTrigger(Col) = "S"
                End If
            Next
        Catch ex As Exception
            Throw New Exception(" Certifique-se de que a fórmula está sendo criada após a inserção da coluna!")
        End Try
    End Sub

    ''' <summary>Inclui uma selCell em um determinada coluna. Obrigatório ter a coluna como readonly para usá-la</summary>
    ''' <param name="Col">Coluna com o controle</param>
    ''' <param name="TrueValue">Valor default caso não haja um prefixo</param>
    ''' <param name="FalseValue">Valor default caso não haja um prefixo</param>
    ''' <remarks>
    '''   readonly dentro da celula
    '''                   SELCELL
    '''   define informações no select
    '''   * - prefixo de verificação mais geral
    '''   A - prefixo de todos incluindo ausencia
    '''   I - prefixo de selecionados para o consignado
    '''   P - prefixo para presentes
    '''   F - prefixo para faltas
    ''' </remarks>
    Sub SelCell(ByRef Col As Integer, Optional ByRef TrueValue As String = "X", Optional ByRef FalseValue As String = "")
        Dim arrX() As Object

        Try
            arrX = New Object() {Col, TrueValue, FalseValue}
            arrSelCell.Add(arrX)
        Catch ex As Exception
            Throw New Exception("SelCell gerou uma exceção!" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Posição para o foco em uma determinada célula
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Col"></param>
    ''' <remarks></remarks>
    Sub SetCellFocus(ByVal Row As Short, ByVal Col As Short)
        ' All focus moves in this class go through here, including Reload and MoveLast.
        Me.Selection.Focus(New Position(Row, Col), False)
    End Sub

#End Region

#Region " PROPRIEDADES PÚBLICAS "

#Region " PROPRIEDADE FONT "

    ''' <summary>
    ''' Read only when header cells are created, so a change affects headers added afterwards.
    ''' </summary>
    Property FontHeader() As Font
        Get
            Return myHeaderFont
        End Get

        Set(ByVal value As Font)
            myHeaderFont = value
        End Set
    End Property

    ''' <summary>
    ''' Read when SetMatrix builds a cell and when ColumnAutosize measures text, so cells written
    ''' earlier keep the font they had.
    ''' </summary>
    Property FontCell() As Font
        Get
            Return myCellFont
        End Get

        Set(ByVal value As Font)
            myCellFont = value
        End Set
    End Property

#End Region

#End Region

#Region " PROPRIEDADES ENUMERADOS "

    Public Property OnNullValue() As OnNullValueEnum
        Get
            Return Me.myNullValueCell
        End Get
        Set(ByVal Value As OnNullValueEnum)
            myNullValueCell = Value
        End Set
    End Property


#End Region

#Region " PROPRIEDADES PARA RELOAD AUTOMATICO "

    Public Property ConnectionString() As String
        Get
            Return myConnString
        End Get
        Set(ByVal value As String)
            myConnString = value
        End Set
    End Property

    ''' <summary>
    ''' The load query for ReloadADODB. A non-empty value enables Atualizar Dados and disables the
    ''' Linha submenu when the menu opens.
    ''' </summary>
    Public Property SQL() As String
        Get
            Return mySQL
        End Get
        Set(ByVal Value As String)
            mySQL = Value
        End Set
    End Property

    ''' <summary>
    ''' Template for writing an edited existing row. Markers of the form [n] are replaced from the
    ''' row in AplicarUpdate.
    ''' </summary>
    Public Property SQLUpdate() As String
        Get
            Return mySQLUpdate
        End Get
        Set(ByVal Value As String)
            mySQLUpdate = Value
        End Set
    End Property

    ''' <summary>
    ''' Template for writing a row made by the insert methods, filled the same way as SQLUpdate.
    ''' </summary>
    Public Property SQLInsert() As String
        Get
            Return mySQLInsert
        End Get
        Set(ByVal Value As String)
            mySQLInsert = Value
        End Set
    End Property

    ''' <summary>indica se vamos usar ADODB ou DataSource</summary>
    Public Property ReloadMethod() As ReloadMethodEnum
        Get
            Return myReloadMethod
        End Get
        Set(ByVal Value As ReloadMethodEnum)
            myReloadMethod = Value
        End Set
    End Property


#End Region

#Region " RELOADS PARA AUTOMATIZACAO "

    ''' <summary>
    ''' Recarrega o Grid de acordo com a LastSQL
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReloadDatabase()
        ' With SQL set, clears the data rows and reloads them by the chosen method. Reload runs
        ' either way, so widths and focus are refreshed even without SQL. The Atualizar Dados menu
        ' entry calls this too.
        Try
            If Not IsEmpty(SQL) Then
                '   Clear
                Clear()

                '//Definindo de onde será o reload
                Select Case myReloadMethod
                    Case ReloadMethodEnum.ADODB
                        '   Reload
                        ReloadADODB()
                    Case ReloadMethodEnum.DataSource
                        '   Reload
                        ReloadDataSource()
                End Select
            End If

            'Repinta 
            Reload()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Recarrega automaticamente o Grid
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ReloadADODB()
        ' Fills the grid from mySQL. The grid is resized to the fixed rows plus the record count,
        ' and field n of each record goes to column n through SetMatrix.
        Dim cn As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        Try
            If mySQL.Trim = String.Empty Then Exit Sub
            With cn
                .ConnectionString = myConnString
                ' A client-side cursor lets RecordCount report the real number of records. A
                ' driver that still reports -1 is rejected below, before any rows are written.
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .Open()
            End With

            With rs
                .Open(mySQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not .EOF Then
                    Dim Reg As Integer
                    Dim Cols As Integer
                    Dim Row As Integer
                    Dim Col As Integer

                    Reg = CInt(.RecordCount)
                    Cols = .Fields.Count
                    If Reg < 0 Then
                        Throw New Exception("O driver usado não tem suporte a RecordCount.")
                    End If
                    ' More fields than declared columns is an error, while fewer fields are
                    ' accepted.
                    If Cols > intHeadersCols Then
                        Throw New Exception("Você está retornando mais colunas na consulta do que as existentes no grid.")
                    End If

                    ' Redim sets the column count to the number of fields, so with fewer fields
                    ' than declared columns the extra columns go.
                    Me.Redim(Reg + intFixedRows, Cols)

                    ' The first record goes on the first row after the fixed header rows.
                    Row = intFixedRows  '//Deve ser linha do primeiro registro depois do fixed rows
                    While Not .EOF
                        For Col = 0 To Cols - 1
                            Me.SetMatrix(Row, Col, .Fields(Col).Value, Color.White, Nothing)
                        Next
                        Row = Row + 1
                        .MoveNext()
                    End While

                End If

                ' Closes on success. The Finally block closes only what is still open, so both the
                ' success path and the error path end with both objects closed.
                .Close()
                cn.Close()
            End With
        Catch ex As Exception
            ' Rethrows with the message only, after the Finally block has closed the connection.
            Throw New Exception(ex.Message)
        Finally
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn.State <> ADODB.ObjectStateEnum.adStateClosed Then cn.Close()
            cn = Nothing
            rs = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Não implementado
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ReloadDataSource()
    End Sub


#End Region

#Region " COLORINDO E FORMATAÇÃO "

    ''' <summary>
    ''' Colore uma coluna ou linha inteira. Função estável, mas pesada para grids grandes
    ''' </summary>
    ''' <param name="Row">Linha a ser formatada</param>
    ''' <param name="Color">Cor de fundo</param>
    ''' <remarks></remarks>
    Sub RowColor(ByVal Row As Short, ByVal Color As Color)
        Dim Col As Short
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            For Col = CShort(.FixedColumns) To .ColumnsCount - 1
                If Not (Me.Item(Row, Col) Is Nothing) Then
                    Cell = CType(Me.Item(Row, Col).View, SourceGrid.Cells.Views.Cell)
                    Cell.BackColor = Color
                    Me.Item(Row, Col).View = Cell
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Color"></param>
    ''' <param name="Font"></param>
    ''' <remarks>
    ''' http://www.codeproject.com/Articles/16221/SourceGrid
    ''' </remarks>
    Sub RowFormat(ByVal Row As Short, ByVal Color As Color, ByVal Font As System.Drawing.Font)
        Dim Col As Short
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            For Col = CShort(.FixedColumns) To .ColumnsCount - 1
                If Not (Me.Item(Row, Col) Is Nothing) Then
                    Cell = CType(Me.Item(Row, Col).View, SourceGrid.Cells.Views.Cell)
                    Cell.BackColor = Color
                    Cell.Font = Font
                    Me.Item(Row, Col).View = Cell
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Cora uma coluna inteira. Função estável, mas pesada para grids grandes
    ''' </summary>
    ''' <param name="Col">Coluna a ser formatada</param>
    ''' <param name="Color">Cor de fundo</param>
    ''' <remarks></remarks>
    Sub ColColor(ByVal Col As Short, ByVal Color As Color)
        Dim Row As Short
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            For Row = .FixedRows To .RowsCount - 1
                If Not (Me.Item(Row, Col) Is Nothing) Then
                    Cell = CType(Me.Item(Row, Col).View, SourceGrid.Cells.Views.Cell)
                    Cell.BackColor = Color
                    Me.Item(Row, Col).View = Cell
                End If
            Next
        End With
    End Sub

#End Region

#Region " SPAN CELULAS VALOR UNICO "

    ''' <summary>
    ''' Inclui valor único em células vizinhas
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="ColStart">Célula da esquerda começando com zero como primeira coluna</param>
    ''' <param name="ColEnd">Célula da direita. Coluna imediatamente seguinte a uma coluna final</param>
    ''' <remarks>Conforme em: DADOS PESSOAIS => UF => ORIGEM</remarks>
    Public Sub ColSpan(ByVal Row As Short, ByVal ColStart As Short, ByVal ColEnd As Short)
        Dim Col As Short
        Dim totSpan As Short
        Dim ValueOld As Object
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            ' ColEnd is checked against the column count only. ColStart is trusted to be no
            ' greater than ColEnd.
            If ColEnd > .ColumnsCount - 1 Then
                Throw New Exception("A coluna final [ColEnd] é maior que a quatidade de colunas.")
            End If
            If intFixedCols > 0 Then
                ' ColStart must be at or after the first non-fixed column.
                If ColStart < intFixedCols Then
                    Throw New Exception("A coluna inicial [ColStart] não pode ser coluna fixa de cabeçalho.")
                End If
            End If

            totSpan = CShort(ColEnd - ColStart)

            If Not (Me.Item(Row, ColStart) Is Nothing) Then
                Cell = CType(Me.Item(Row, ColStart).View, SourceGrid.Cells.Views.Cell)
                ValueOld = Me.Item(Row, ColStart).Value

                For Col = ColStart + 1 To ColEnd
                    Me.Item(Row, Col) = Nothing
                Next

                Me.Item(Row, ColStart).View = Cell
                Me.Item(Row, ColStart).ColumnSpan = totSpan + 1
            End If

            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Inclui valor único em células vizinhas
    ''' </summary>
    ''' <param name="Col"></param>
    ''' <param name="RowStart">Linha superior começando com zero como primeira linha</param>
    ''' <param name="RowEnd">Linha inferior</param>
    ''' <remarks></remarks>
    Public Sub RowSpan(ByVal Col As Short, ByVal RowStart As Short, ByVal RowEnd As Short)
        Dim Row As Short
        Dim totSpan As Short
        Dim ValueOld As Object
        Dim Cell As New SourceGrid.Cells.Views.Cell

        With Me
            If RowEnd > .RowsCount - 1 Then
                Throw New Exception("A linha final [RowEnd] é maior que a quatidade de linhas.")
            End If
            If intFixedRows > 0 Then
                ' RowStart must be at or past the first data row. With 1 fixed row, row 0 is
                ' rejected and row 1 is accepted.
                If RowStart <= intFixedRows - 1 Then
                    Throw New Exception("A linha inicial [RowStart] não pode ser linha fixa de cabeçalho.")
                End If
            End If

            totSpan = CShort(RowEnd - RowStart)

            If Not (Me.Item(RowStart, Col) Is Nothing) Then
                Cell = CType(Me.Item(RowStart, Col).View, SourceGrid.Cells.Views.Cell)
                ValueOld = Me.Item(RowStart, Col).Value

                For Row = RowStart + 1 To RowEnd
                    Me.Item(Row, Col) = Nothing
                Next

                Me.Item(RowStart, Col).View = Cell
                Me.Item(RowStart, Col).RowSpan = totSpan + 1
            End If

            .Refresh()

        End With

        ' Sorting is switched off after every call, whether or not a merge took place, and stays
        ' off until Clear.
        blnSortable = False

    End Sub

#End Region

#Region " STARTMENUCLICK "

    ''' <summary>
    ''' Runs each time the menu opens, so the entries follow the current settings. Atualizar Dados
    ''' is enabled only with SQL set, and the Linha submenu only without it. The delete and insert
    ''' entries follow AllowDeleteRows and AllowInsertRows.
    ''' </summary>
    Private Sub StartMenuClick() Handles CM.Opening
        With CM
            LockMenuTag(CM.Items, "Update", Not IsEmpty(mySQL))
            LockMenuTag(CM.Items, "Line", IsEmpty(mySQL))
            LockMenuTag(CM.Items, "LineDel", blnDeleteRows)
            LockMenuTag(CM.Items, "LineInsertBefore", blnInsertRows)
            LockMenuTag(CM.Items, "LineInsertAfter", blnInsertRows)
            LockMenuTag(CM.Items, "LineInsertBottom", blnInsertRows)
        End With
    End Sub

    ''' <summary>
    ''' Walks the items depth first, recursing into each submenu before testing the item itself, and
    ''' sets Enabled on the first item whose Tag matches. Exit Sub ends only the current level, so a
    ''' match inside a submenu does not stop the scan of the outer list. Items that are not menu
    ''' items, such as separators, are skipped.
    ''' </summary>
    Private Sub LockMenuTag(ByVal tstrip As ToolStripItemCollection, ByVal Tag As String, ByVal Enabled As Boolean)
        Dim tStripItem As ToolStripItem
        Dim tStripMenu As ToolStripMenuItem

        For Each tStripItem In tstrip
            If TypeOf tStripItem Is ToolStripMenuItem Then
                tStripMenu = DirectCast(tStripItem, ToolStripMenuItem)
                If tStripMenu.DropDownItems.Count > 0 Then
                    LockMenuTag(tStripMenu.DropDownItems, Tag, Enabled)
                End If
                If tStripMenu.Tag = Tag Then
                    tStripMenu.Enabled = Enabled
                    Exit Sub
                End If
            End If
        Next
    End Sub

#End Region

#Region " AÇÕES DO MENU "

    Private Sub CopiarSelecao()
        ' Sends Ctrl+C to the focused control, which relies on the copy clipboard mode that New
        ' sets.
        SendKeys.SendWait("^c")
    End Sub

    Private Sub CopiarTudo()
        ' Selects every cell, copies, then deselects the same full range. Any selection made
        ' before the call is therefore gone afterwards.
        Me.Selection.SelectRange(New SourceGrid.Range(0, 0, RowsCount - 1, ColumnsCount - 1), True)
        SendKeys.SendWait("^c")
        Me.Selection.SelectRange(New SourceGrid.Range(0, 0, RowsCount - 1, ColumnsCount - 1), False)
    End Sub

    Private Sub Imprimir()
        ' Previews the whole grid in landscape, fixed rows included, with the grid's own
        ' GridPrintDocument.
        Dim preview As New PrintPreviewDialog
        Dim doc As New SourceGrid.Exporter.GridPrintDocument(Me)
        With doc
            .DefaultPageSettings.Landscape = True
            .RangeToPrint = New SourceGrid.Range(0, 0, Rows.Count - 1, Columns.Count - 1)
            .PageHeaderText = "Espelho de grid"
            .PageTitleText = vbTab
            .PageFooterText = vbTab & "Pág. [PageNo] de [PageCount]"
        End With
        preview.Document = doc
        preview.ShowDialog()
    End Sub

    Private Sub ImprimirIntervalo()
        Dim preview As PrintPreviewDialog
        Dim selCols() As Integer
        Dim lastCol As Short
        ' Prints the rectangle from the first to the last index in the order the selection region
        ' returns them. Unselected cells inside that rectangle print too, and an empty selection
        ' fails at index 0.
        Dim selRows() As Integer = Me.Selection.GetSelectionRegion().GetRowsIndex()
        selCols = Me.Selection.GetSelectionRegion().GetColumnsIndex()
        preview = New PrintPreviewDialog
        Dim lastRow As Short
        Dim doc As New SourceGrid.Exporter.GridPrintDocument(Me)
        lastRow = CShort(selRows.Length - 1)
        lastCol = CShort(selCols.Length - 1)
        doc.DefaultPageSettings.Landscape = True
        doc.RangeToPrint = New SourceGrid.Range(selRows(0), selCols(0), selRows(lastRow), selCols(lastCol))
        doc.PageHeaderText = "Espelho de grid"
        doc.PageTitleText = vbTab
        doc.PageFooterText = vbTab & "Pág. [PageNo] de [PageCount]"
        preview.Document = doc
        preview.ShowDialog()
    End Sub

    Private Sub MostrarColunasOcultas()
        Dim Col As Short
        With Me
            For Col = 0 To CShort(.ColumnsCount - 1)
                ' Shows every column. ReocultarColunas restores the visibility set at declaration.
                .Columns(Col).Visible = True
            Next
        End With
    End Sub

    Private Sub ReocultarColunas()
        Dim Col As Short
        With Me
            For Col = 0 To CShort(.ColumnsCount - 1)
                ' Expects one arrColHidden entry per column, which holds while each named header
                ' spans one column.
                .Columns(Col).Visible = CBool(arrColHidden(Col))
            Next
        End With
    End Sub

    ''' <summary>
    ''' Recolours each selected Cells.Cell through its own view. Other cell kinds and empty
    ''' positions are skipped.
    ''' </summary>
    Private Sub ColorirCelulas()
        Dim newColor As Color
        Dim dlg As New ColorDialog
        Dim positions As PositionCollection
        Dim selRegion As RangeRegion = Me.Selection.GetSelectionRegion()
        positions = selRegion.GetCellsPositions()
        If dlg.ShowDialog() <> DialogResult.Cancel Then
            Dim gridCell As SourceGrid.Cells.Cell
            Dim i As Integer
            ' Rebuilding from R, G and B alone gives a fully opaque colour.
            newColor = Color.FromArgb(dlg.Color.R, dlg.Color.G, dlg.Color.B)
            For i = 0 To positions.Count - 1
                gridCell = TryCast(Me.GetCell(positions(i)), SourceGrid.Cells.Cell)
                If gridCell IsNot Nothing Then
                    gridCell.View.BackColor = newColor
                    Me.PerformLayout()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Saves the rows as shown (fixed rows included, hidden columns left out) to the .xlsx workbook
    ''' the user names.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim dlg As New SaveFileDialog With {.Filter = "Excel (*.xlsx)|*.xlsx", .DefaultExt = "xlsx"}
        Dim linhas As New List(Of Dictionary(Of String, Object))
        Dim Row, Col As Integer
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Row = 0 To RowsCount - 1
            Dim linha As New Dictionary(Of String, Object)
            For Col = 0 To ColumnsCount - 1
                ' Keys are column numbers as text, so every row has the same keys in the same
                ' order. Convert.ToString turns a Nothing cell into an empty string.
                If Columns(Col).Visible Then linha.Add(CStr(Col), Convert.ToString(Me(Row, Col)))
            Next
            linhas.Add(linha)
        Next
        ' With printHeader False, only the dictionary values are written.
        MiniExcelLibs.MiniExcel.SaveAs(dlg.FileName, linhas, printHeader:=False, overwriteFile:=True)
    End Sub

    Private Sub ExportToXML()
    End Sub

    ''' <summary>
    ''' Runs on every cell click alongside CellClick_Click. Each SelCell entry naming the clicked
    ''' column swaps the value between its true and false values, so two entries for the same column
    ''' both apply in turn.
    ''' </summary>
    Private Sub SetSellCell(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.Click
        Dim context As CellContext = DirectCast(sender, CellContext)
        Dim intCol As Short
        Dim Col As Integer = context.CellRange.Start.Column
        Dim Row As Integer = context.CellRange.Start.Row
        For intCol = 0 To CShort(arrSelCell.Count - 1)
            If arrSelCell(intCol)(0) = context.CellRange.Start.Column Then
                If context.Value = arrSelCell(intCol)(1) Then
                    context.Value = arrSelCell(intCol)(2)
                Else
                    context.Value = arrSelCell(intCol)(1)
                End If
            End If
        Next
    End Sub

    Private Sub SetMultiSelection()
        ' Each of these menu actions changes one selection setting in place, and none of them
        ' resets the others.
        Me.Selection.EnableMultiSelection = True
    End Sub

    Private Sub SetSelectionByRow()
        Me.SelectionMode = GridSelectionMode.Row
    End Sub

    Private Sub SetSelectionByCol()
        Me.SelectionMode = GridSelectionMode.Column
    End Sub

    Private Sub SetSelectionByCell()
        Me.SelectionMode = GridSelectionMode.Cell
    End Sub

    ''' <summary>
    ''' Supervisor > Informações: the grid's name, version, queries and size in MivirexSourceGridInfo.
    ''' </summary>
    Private Sub GridInfo()
        Dim info As New MivirexSourceGridInfo
        ' The Linhas entry counts data rows only, since the fixed rows are subtracted.
        Dim arrInfo(,) As Object = {{"Nome", Me.Name}, {"Versão", version}, {"SQL", mySQL}, {"SQLUpdate", mySQLUpdate},
                                     {"SQLInsert", mySQLInsert}, {"Linhas", RowsCount - intFixedRows}, {"Colunas", ColumnsCount}}
        ' Puts this grid's name into the dialog caption wherever the caption holds the
        ' placeholder.
        info.Text = Replace(info.Text, "[grid.name]", Me.Name)
        With info.MivirexSourceGrid1
            ' Builds the dialog's grid in the order the API needs: a fixed row, then headers, then
            ' rows. Entry r of arrInfo goes to grid row r + 1, just below the header.
            .AddFixedRow()
            .AddHeaderCol("Informação")
            .AddHeaderCol("Valor")
            For Row As Integer = 0 To arrInfo.GetUpperBound(0)
                .AddRow()
                .TextMatrix(Row + 1, 0) = arrInfo(Row, 0)
                .TextMatrix(Row + 1, 1) = arrInfo(Row, 1)
            Next
            .Reload()
        End With
        info.ShowDialog()
    End Sub

#End Region

#Region " CONTEXTMENUSTRIP "

    ''' <summary>
    ''' Declared WithEvents so that StartMenuClick can handle its Opening event.
    ''' </summary>
    Private WithEvents CM As New ContextMenuStrip

    ''' <summary>
    ''' These handlers use relaxed delegate conversion, because the target subs take no parameters
    ''' while the menu passes a sender and arguments.
    ''' </summary>
    Private mnuSelecaoCopiar As New System.EventHandler(AddressOf CopiarSelecao)
    Private mnuSelecaoImprimir As New System.EventHandler(AddressOf ImprimirIntervalo)
    Private mnuSelecaoColorir As New System.EventHandler(AddressOf ColorirCelulas)
    Private mnuTudoCopiar As New System.EventHandler(AddressOf CopiarTudo)
    Private mnuTudoImprimir As New System.EventHandler(AddressOf Imprimir)
    Private mnuAtualizar As New System.EventHandler(AddressOf ReloadDatabase)

    Private mnuSupervisorInformacoes As New System.EventHandler(AddressOf GridInfo)
    Private mnuSupervisorMostrarOcultas As New System.EventHandler(AddressOf MostrarColunasOcultas)
    Private mnuSupervisorReocultar As New System.EventHandler(AddressOf ReocultarColunas)

    Private mnuLinhaExcluir As New System.EventHandler(AddressOf CurrentRowDelete)
    Private mnuLinhaInserirAcima As New System.EventHandler(AddressOf RowInsertBefore)
    Private mnuLinhaInserirAbaixo As New System.EventHandler(AddressOf RowInsertAfter)
    Private mnuLinhaFinal As New System.EventHandler(AddressOf RowInsertEnd)

    Private mnuExportarExcel As New System.EventHandler(AddressOf ExportToExcel)

    Private mnuSelectionMulti As New System.EventHandler(AddressOf SetMultiSelection)
    Private mnuSelectionByRow As New System.EventHandler(AddressOf SetSelectionByRow)
    Private mnuSelectionByCol As New System.EventHandler(AddressOf SetSelectionByCol)
    Private mnuSelectionByCell As New System.EventHandler(AddressOf SetSelectionByCell)

#End Region

#Region " CURRENT "

    ''' <summary>
    ''' Gives static access to the current cell of GradeAtual. With several grids alive, it follows
    ''' whichever grid was constructed last or had a cell take focus last.
    ''' </summary>
    Public Class Current
        ''' <summary>
        ''' Exposes the current cell of GradeAtual.
        ''' </summary>
        Public Shared ReadOnly Property Row() As Integer
            Get
                Return GradeAtual.CurrentRow
            End Get
        End Property

        Public Shared ReadOnly Property Col() As Integer
            Get
                Return GradeAtual.CurrentCol
            End Get
        End Property
        Public Shared ReadOnly Property Value() As Object
            Get
                ' A Nothing value is returned as the string form of DBNull, not as Nothing.
                If GradeAtual.CurrentValue Is Nothing Then Return DBNull.Value.ToString
                Return GradeAtual.CurrentValue
            End Get
        End Property
        Public Shared ReadOnly Property IsNewRow() As Boolean
            Get
                Return GradeAtual.blnNewRow
            End Get
        End Property

    End Class

#End Region

#Region " EVENTOS PUBLICOS "

#Region " CELLFOCUSENTERING "

    ''' <summary>
    ''' Ocorre quando a foco entra na célula
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CellFocusEntering As EventHandler

    ''' <summary>
    ''' Makes this grid GradeAtual and records the cell that is taking focus before raising the
    ''' event, so handlers can read either the arguments or Current.
    ''' </summary>
    Private Sub CellFocusEntering_FocusEntering(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.FocusEntering
        SetCurrentvalues(sender)
        RaiseEvent CellFocusEntering(sender, New CellClickEventArgs(CurrentRow, CurrentCol, CurrentValue))
    End Sub

#End Region

#Region " CELLFOCUSLEAVING "

    ''' <summary>
    ''' Ocorre quando a foco sai da célula
    ''' </summary>
    ''' <remarks></remarks>
    Public Event CellFocusLeaving As EventHandler

    ''' <summary>
    ''' The sender is the cell being left, so the row-colour rules run against that cell's row
    ''' before the event is raised.
    ''' </summary>
    Private Sub CellFocusLeaving_FocusLeaving(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.FocusLeaving
        SetCurrentvalues(sender)
        StartInternalIFs()
        Dim ea As CellClickEventArgs = New CellClickEventArgs(CurrentRow, CurrentCol, CurrentValue)
        RaiseEvent CellFocusLeaving(sender, ea)
    End Sub

#End Region

#Region " CELLCLICK "

    Public Shadows Event CellClick As EventHandler

    ''' <summary>
    ''' Uses the values that the last focus, edit start or value change stored, without rereading
    ''' the clicked cell. Exceptions from handlers, including the throw from setting Cancel, are
    ''' swallowed.
    ''' </summary>
    Protected Overloads Sub CellClick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.Click
        Try
            Dim Args As CellClickEventArgs = New CellClickEventArgs(CurrentRow, CurrentCol, CurrentValue)
            RaiseEvent CellClick(sender, Args)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " CELLDOUBLECLICK "

    Public Event CellDoubleClick As EventHandler

    ''' <summary>
    ''' Refreshes the current values from the double-clicked cell first. An exception from a handler
    ''' ends the handler chain quietly.
    ''' </summary>
    Protected Sub Cell_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.DoubleClick
        Try
            SetCurrentvalues(sender)

            RaiseEvent CellDoubleClick(sender, New CellClickEventArgs(CurrentRow, CurrentCol, CurrentValue))
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " CELLBEGINEDIT "

    Public Event CellBeginEdit As CancelEventHandler

    Protected Sub Cell_CellBeginEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MeCellEvents.EditStarting
        Try
            ' Locked cancels before anything else runs. A handler that sets Cancel to True on the
            ' arguments sends Escape and throws, which the Catch turns into a cancelled edit.
            e.Cancel = blnLocked
            SetCurrentvalues(sender)

            RaiseEvent CellBeginEdit(sender, New CellCancelEventArgs(CurrentRow, CurrentCol, CurrentValue, CurrentValueOld))
        Catch ex As Exception
            e.Cancel = True
        End Try
    End Sub

#End Region

#Region " CELLENDEDIT "

    Public Event CellEndEdit As CancelEventHandler

    ''' <summary>
    ''' Writes the current value back through the default TextMatrix overload. The cell is therefore
    ''' rebuilt by SetMatrix on a white background, with the column format and the casing applied. A
    ''' Nothing value with Lower or Upper throws at ToString, which skips the query check and the
    ''' event.
    ''' </summary>
    Protected Sub Cell_CellEndEdit(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.EditEnded
        Try
            blnCellEdited = True
            Select Case myCharCase
                Case CharacterCasing.Lower
                    Me(CurrentRow, CurrentCol, 0) = ValuesFormatted(CShort(CurrentCol), CurrentValue).ToString.ToLower
                Case CharacterCasing.Upper
                    Me(CurrentRow, CurrentCol, 0) = ValuesFormatted(CShort(CurrentCol), CurrentValue).ToString.ToUpper
                Case CharacterCasing.Normal
                    Me(CurrentRow, CurrentCol, 0) = ValuesFormatted(CShort(CurrentCol), CurrentValue)
            End Select

            '//
            '//Calculos e verificações após o usuário deixar a edição da celula
            '//

            '//Verifica SQLEndEdit, para atualizações imediatas
            VerificaQuery()

            RaiseEvent CellEndEdit(sender, New CellCancelEventArgs(CurrentRow, CurrentCol, CurrentValue, CurrentValueOld))

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " CELLVALUECHANGED "

    Public Event CellValueChanged As CancelEventHandler

    Protected Sub Cell_CellValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MeCellEvents.ValueChanged

        Dim contextVariable As CellContext = DirectCast(sender, CellContext)

        CurrentValue = contextVariable.Value
        CurrentCol = contextVariable.CellRange.Start.Column
        CurrentRow = contextVariable.CellRange.Start.Row

        strTextOld = Nothing
        '
        ' Calculos básicos
        '
        If arrCellTrigger(CurrentCol) = "S" Then
            ' Only a change in a column that some formula references triggers recalculation, and
            ' then every registered formula runs against the current row.
            StartFormula()
        End If

        '
        ' Eventos
        '
        Dim args As CellCancelEventArgs = New CellCancelEventArgs(CurrentRow, CurrentCol, CurrentValue, CurrentValueOld)

        ' The arguments carry the new value and the value from when focus entered, so handlers can
        ' compare the two.
        RaiseEvent CellValueChanged(sender, args)

        If blnChangeRowStyle = True Then
            mySelection.Border = mySelection.Border.SetDashStyle(Drawing2D.DashStyle.Dot)
            mySelection.BackColor = Color.FromArgb(50, Color.Lime)
        End If
    End Sub

#End Region

#Region " ROWDELETE "

    Public Event UserDeletingRow As RowEventHandler

    ''' <summary>
    ''' Also called directly by RowDelete with its own arguments. Only an exception thrown from a
    ''' UserDeletingRow handler stops the delete, because a new arguments object is raised and its
    ''' Cancel flag is never read back.
    ''' </summary>
    Protected Sub Row_UserDeletingRow(ByVal sender As Object, ByVal e As IndexRangeEventArgs) Handles MeRowEvents.RowsRemoving
        Try
            blnAbort = False


            Dim args As RowEventArgs = New RowEventArgs(CurrentRow, CurrentCol, CurrentValue)
            RaiseEvent UserDeletingRow(sender, args)

        Catch ex As Exception
            blnAbort = True
        End Try
    End Sub

    '
    Public Event UserDeletedRow As RowEventHandler

    ''' <summary>
    ''' Called only from RowDelete, after the removal attempt, whether or not the row was removed.
    ''' </summary>
    Protected Sub Row_UserDeletedRow(ByVal sender As Object, ByVal e As IndexRangeEventArgs)
        Try
            Dim args As RowEventArgs = New RowEventArgs(CurrentRow, CurrentCol, CurrentValue)
            RaiseEvent UserDeletedRow(sender, args)

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " KEYDOWN "

    ''' <summary>
    ''' Handles the grid's PreviewKeyDown. The row check keeps Enter from moving focus past the last
    ''' row.
    ''' </summary>
    Protected Sub Cell_KeyPress(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If blnEnterToTAB AndAlso CurrentRow < Me.RowsCount - 1 Then
                    Me.Selection.Focus(New Position(CurrentRow + 1, CurrentCol), True)
                End If
        End Select
    End Sub

#End Region

#End Region

#Region " CELL EVENTOS PROTEGIDO "

    ''' <summary>
    ''' One controller shared by every cell that SetMatrix creates, so all cells report to the same
    ''' handlers with their CellContext as the sender.
    ''' </summary>
    Private WithEvents MeCellEvents As New Cells.Controllers.CustomEvents

    Private Sub MeCellEvents_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeCellEvents.MouseLeave
        ' The sender is used late-bound as a CellContext to reach the grid's tooltip.
        sender.Grid.ToolTipText = String.Empty
        sender.Grid.ToolTip.AutomaticDelay = 500
    End Sub

    Private Sub MeCellEvents_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeCellEvents.MouseEnter
        ' Shows the cell's display text as the tooltip, after the same delay as MouseLeave.
        Dim s As String = sender.DisplayText
        If blnAutoToolTip Then
            sender.Grid.ToolTip.AutomaticDelay = 500
            sender.Grid.ToolTipText = s
        End If
    End Sub
#End Region

#Region " HEADER PROTEGIDO "

    Private WithEvents MeHeaderEvents As New Cells.Controllers.CustomEvents

#End Region

#Region " ROW PROTEGIDO "

    Private WithEvents MeRowEvents As RowInfoCollection

#End Region

#Region " ROWFOCUS PROTEGIDO "

    Private WithEvents MeRowFocusEvents As SourceGrid.Selection.SelectionBase

    ''' <summary>
    ''' Captures the selection object the base grid creates, so that its row-focus events reach the
    ''' handlers below through MeRowFocusEvents.
    ''' </summary>
    Protected Overrides Function CreateSelectionObject() As SourceGrid.Selection.SelectionBase
        Dim model As SourceGrid.Selection.SelectionBase
        model = MyBase.CreateSelectionObject()
        MeRowFocusEvents = model
        Return model
    End Function

    Private Sub MeRowFocusEvents_FocusRowEntered(ByVal sender As Object, ByVal e As SourceGrid.RowEventArgs) Handles MeRowFocusEvents.FocusRowEntered
        Try
            ' Restores the default colour first. If that throws, the Catch also skips the
            ' CurrentRow update.
            mySelection.BackColor = mySelColorDef
            CurrentRow = e.Row
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Selection_FocusRowLeaving(ByVal sender As Object, ByVal e As RowCancelEventArgs) Handles MeRowFocusEvents.FocusRowLeaving
        Try

        Catch ex As Exception
            Me.OnUserException(New ExceptionEventArgs(New EndEditingException(ex)))
            e.Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' A second handler for FocusRowLeaving that writes the row being left back to the database. A
    ''' new row left without edits is removed, and an unedited row changes nothing. An edited row
    ''' uses SQLInsert when CurrentRowNew is set and SQLUpdate otherwise, with each [n] marker
    ''' filled from the row. Setting e.Cancel on failure keeps focus on the row.
    ''' </summary>
    Private Sub AplicarUpdate(ByVal sender As Object, ByVal e As RowCancelEventArgs) Handles MeRowFocusEvents.FocusRowLeaving
        Dim cn As New ADODB.Connection
        Dim cmd As New ADODB.Command
        Dim SQL As String = ""
        Try
            If blnNewRow And Not blnCellEdited Then Rows.Remove(CurrentRow)
            blnNewRow = False

            If Not blnCellEdited Then Exit Sub

            ' With neither template set, only the edit marking is undone. blnCellEdited stays set
            ' in this case.
            If IsEmpty(mySQLUpdate) And IsEmpty(mySQLInsert) Then
                '//
                '// Desfaz marcação de edição
                '//
                mySelection.Border = mySelection.Border.SetDashStyle(Drawing2D.DashStyle.Solid)
                mySelection.BackColor = mySelColorDef
                Exit Sub
            End If

            If CurrentRowNew > 0 Then
                SQL = mySQLInsert
                CurrentRowNew = 0
            Else
                SQL = mySQLUpdate
            End If

            If IsEmpty(SQL) Then Exit Sub

            ' Cleared before the query runs, so a failed write is not retried on the next row
            ' change unless the row is edited again.
            blnCellEdited = False

            '   Coloca os valores no SQL (parâmetros fora de literais, texto dentro de literais)
            Dim sbSQL As New System.Text.StringBuilder
            ' Tracks where the copy into sbSQL resumes. The text between markers is copied
            ' unchanged.
            Dim posTemplate As Integer = 0
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(SQL, "\[(\d+)\]")
                sbSQL.Append(SQL, posTemplate, m.Index - posTemplate)
                posTemplate = m.Index + m.Length
                Dim Col As Integer = -1
                ' A marker whose column is past the grid or whose cell is empty is copied into the
                ' SQL unchanged.
                If Not Integer.TryParse(m.Groups(1).Value, Col) OrElse Col >= ColumnsCount OrElse Me.Item(CurrentRow, Col) Is Nothing Then
                    sbSQL.Append(m.Value)
                Else
                    Dim strValue As String
                    ' The three-argument call resolves to the default overload, and its getter
                    ' ignores the third argument.
                    strValue = Me.TextMatrix(CurrentRow, CShort(Col), CShort(0))
                    ' Cell text is put into point-decimal form by dropping "." and turning ","
                    ' into ".", so "1.234,56" becomes "1234.56". This runs only for numeric columns.
                    Select Case arrCellType(Col)
                        Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                            strValue = Replace(strValue, ".", "")
                            strValue = Replace(strValue, ",", ".")
                    End Select
                    ' An empty text column becomes an empty string, an empty numeric column
                    ' becomes 0, and any other type becomes the word null.
                    If IsEmpty(strValue) Then
                        Select Case arrCellType(Col)
                            Case TypeCode.String
                                strValue = ""
                            Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                                strValue = "0"
                            Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                                strValue = "0"
                            Case Else
                                strValue = "null"
                        End Select
                    End If

                    ' Counts the apostrophes before the marker. An odd count, which gives an even
                    ' number of pieces, means the marker sits inside a quoted literal. For
                    ' example, in "UPDATE t SET a='[1]'" the prefix "UPDATE t SET a='" splits into
                    ' 2 pieces, so the value is placed inline with its apostrophes doubled.
                    If SQL.Substring(0, m.Index).Split("'"c).Length Mod 2 = 0 Then
                        '   Dentro de um literal do modelo
                        sbSQL.Append(Replace(strValue, "'", "''"))
                    Else
                        ' Outside a literal, each marker becomes a positional ? parameter,
                        ' appended in marker order. Every parameter is a wide string sized to its
                        ' text, at least 1, and the word null becomes a DBNull parameter.
                        sbSQL.Append("?")
                        If strValue = "null" Then
                            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 1, DBNull.Value))
                        Else
                            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(strValue)), CStr(strValue)))
                        End If
                    End If
                End If
            Next
            ' Copies whatever text follows the last marker.
            sbSQL.Append(SQL, posTemplate, SQL.Length - posTemplate)
            SQL = sbSQL.ToString


            With cn
                .ConnectionString = myConnString
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                .Open()
            End With
            With cmd
                .ActiveConnection = cn
                .CommandType = ADODB.CommandTypeEnum.adCmdText
                .CommandText = SQL
                ' Runs the statement without asking for a result set.
                .Execute(, , ADODB.ExecuteOptionEnum.adExecuteNoRecords)
            End With
            cn.Close()

            '//
            '// Desfaz marcação de edição
            '//
            mySelection.Border = mySelection.Border.SetDashStyle(Drawing2D.DashStyle.Solid)
            mySelection.BackColor = mySelColorDef

        Catch ex As Exception
            ' A failure cancels the row change, reports the message together with the built SQL
            ' through SendError, and tints the selection translucent red.
            e.Cancel = True
            SendError(ex.Message & vbNewLine & SQL, ex.StackTrace, False, "", "", "")

            '//
            '// Rabisca toda a linha (opcional)
            '//
            mySelection.Border = mySelection.Border.SetDashStyle(Drawing2D.DashStyle.Solid)
            mySelection.BackColor = Color.FromArgb(50, Color.Red)
        Finally
            ' The connection is closed on every path, including the early Exit Sub paths that
            ' never opened it.
            If cn.State <> ADODB.ObjectStateEnum.adStateClosed Then cn.Close()
            cmd = Nothing
            cn = Nothing
        End Try
    End Sub

#End Region

#End Region

#Region " ROW "

    Private Sub CurrentRowDelete()
        ' Target of the Linha > Excluir menu entry.
        RowDelete(CurrentRow)
    End Sub

    Private Sub SetCurrentvalues(ByVal sender As Object)
        ' Makes this grid GradeAtual and sets both the current and the old value from the cell
        ' context. CurrentValueOld keeps the value from this moment until the next call.
        Dim context As CellContext = DirectCast(sender, CellContext)
        GradeAtual = Me
        CurrentValue = context.Value
        CurrentValueOld = context.Value
        CurrentCol = context.CellRange.Start.Column
        CurrentRow = context.CellRange.Start.Row
        strTextOld = CStr(context.Value)
    End Sub

    ''' <summary>
    ''' Row -1 means the current row. UserDeletingRow is raised first, and the row is removed only
    ''' if no handler threw, the grid has rows beyond the fixed ones and the index is above 0, so
    ''' row 0 is never removed here. UserDeletedRow fires either way, with the values captured
    ''' before removal. CurrentRow then follows the selection's active position.
    ''' </summary>
    Public Sub RowDelete(Optional ByVal Row As Integer = -1)
        Dim intRow As Short
        Dim args As New RowEventArgs(CurrentRow, CurrentCol, CurrentValue)
        intRow = CShort(IIf(Row = -1, CurrentRow, Row))
        Row_UserDeletingRow(Me, args)
        If Not blnAbort AndAlso (RowsCount > intFixedRows And intRow > 0) Then
            Rows.Remove(intRow)
            CurrentRow = -1
            CurrentCol = -1
            CurrentValue = Nothing
        End If
        Row_UserDeletedRow(Me, args)
        CurrentRow = Me.Selection.ActivePosition.Row
    End Sub

    Public Sub RowInsertBefore()
        ' Inserts an empty row with no cells at CurrentRow, pushing the current row down, and
        ' marks it so that its next write uses SQLInsert.
        Rows.InsertRange(CurrentRow, 1)
        CurrentRowNew = CurrentRow
    End Sub

    Public Sub RowInsertAfter()
        ' On the last row nothing is inserted, and RowInsertEnd covers that case.
        If CurrentRow < RowsCount - 1 Then
            Rows.InsertRange(CurrentRow + 1, 1)
            CurrentRowNew = CurrentRow + 1
        End If
    End Sub

    Public Sub RowInsertEnd()
        ' Appends an empty row and marks its index as the new row for SQLInsert.
        Dim intRow As Short = CShort(RowsCount)
        Rows.Insert(intRow)
        CurrentRowNew = intRow
    End Sub

    Public Sub RowInsert(Optional ByVal RowPosition As Short = 0, Optional ByVal ColumnFocus As Short = -1)
        Dim Col As Short
        Try
            ' A RowPosition of 0 means append, so this method cannot insert at index 0.
            RowPosition = CShort(IIf(RowPosition = 0, RowsCount, RowPosition))
            Rows.Insert(RowPosition)
            For Col = 0 To CShort(ColumnsCount - 1)
                ' Writes a per-column default through the default TextMatrix, which creates real
                ' cells with the column's format and editor type.
                Me(RowPosition, Col, 0) = ValuesInserted(Col)
                ' Runs once per column and always targets the last row, which is the new row only
                ' when appending.
                MoveLast()
            Next
            ' Without an explicit column, focus goes to the first visible column. With no visible
            ' column, ColumnFocus stays -1.
            If ColumnFocus = -1 Then
                For Col = 0 To CShort(ColumnsCount - 1)
                    If Columns(Col).Visible Then
                        ColumnFocus = Col
                        Exit For
                    End If
                Next
            End If
            SetCellFocus(RowPosition, ColumnFocus)
            CurrentRowNew = RowPosition
            ' Marks the row so that AplicarUpdate removes it if it is left without any edit.
            blnNewRow = True
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the starting text of each cell in a new row. Without a format, numeric columns get
    ''' "0" and all other columns get an empty string. With a format, zero of the column's type is
    ''' formatted, so "0.00" gives 0.00 with the current culture's separator.
    ''' </summary>
    Private Function ValuesInserted(ByVal Col As Short) As Object
        Dim EmptyDate As Object
        Try
            EmptyDate = Nothing
            If IsEmpty(arrCellFormat(Col)) Then
                Select Case arrCellType(Col)
                    Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                        Return "0"
                    Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                        Return "0"
                    Case TypeCode.DateTime
                        Return ""
                    Case Else
                        Return ""
                End Select
            End If

            Select Case arrCellType(Col)
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                    Return Format(0, CStr(arrCellFormat(Col)))
                Case TypeCode.Decimal
                    Return Format(0D, CStr(arrCellFormat(Col)))
                Case TypeCode.Double
                    Return Format(0.0R, CStr(arrCellFormat(Col)))
                Case TypeCode.Single
                    Return Format(0.0F, CStr(arrCellFormat(Col)))
                Case TypeCode.DateTime
                    ' CDate of Nothing gives the default Date value, and that value is what gets
                    ' formatted.
                    Return Format(CDate(EmptyDate), CStr(arrCellFormat(Col)))
                Case Else
                    Return ""
            End Select
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Sub RowEdit(Optional ByVal Row As Short = -1)
        Dim Col As Short = 0

        If Row = -1 Then
            Row = CurrentRow
        End If

        ' The styling goes to the shared selection object, so it shows wherever the selection
        ' currently is.
        mySelection.Border = mySelection.Border.SetDashStyle(Drawing2D.DashStyle.Dot)
        mySelection.BackColor = Color.FromArgb(50, Color.Yellow)
    End Sub

    ''' <summary>
    ''' Envia o foco para a última linha
    ''' </summary>
    ''' <remarks></remarks>
    Sub MoveLast()
        ' Keeps the current column while moving focus to the last row.
        SetCellFocus(CShort(RowsCount - 1), CShort(CurrentCol))
    End Sub

#End Region

#Region " FÓRMULAS & SUBTOTAIS  "

    Private Sub StartFormula()
        ' Runs every formula in registration order. A formula that reads another formula's target
        ' column sees the value computed earlier in the same pass.
        For Col As Short = 0 To arrFormulas.Count - 1
            CalculaFormula(CType(arrFormulas(Col)(0), Short), CStr(arrFormulas(Col)(1)))
        Next
    End Sub

    ''' <summary>
    ''' Replaces each [n] with the current row's cell text in point-decimal form, evaluates the
    ''' result with NCalc and writes the formatted answer into Col through SetMatrix. For example
    ''' "[3] * [4]" with "1.234,50" and "2" becomes "1234.50 * 2", which evaluates to 2469.
    ''' </summary>
    Private Sub CalculaFormula(ByVal Col As Short, ByVal Formula As String)
        Try
            Dim strCaption As String
            Dim strValue As String
            Dim NumberField As Integer

            '
            '   Calculo de SubTotais
            '
            For NumberField = 0 To ColumnsCount - 1
                ' The substitution runs only while the formula's own target cell exists on the
                ' current row. Bracketed markers keep [1] from matching inside [10].
                If Not (Me.Item(CurrentRow, Col) Is Nothing) Then
                    strCaption = "[" & CStr(NumberField) & "]"

                    strValue = CStr(Me(CurrentRow, NumberField, 0))
                    strValue = Replace(strValue, ".", "")
                    strValue = Replace(strValue, ",", ".")
                    If IsEmpty(strValue) Then strValue = "0"

                    Formula = Replace(Formula, strCaption, strValue)
                End If
            Next

            Dim expr As New NCalc.Expression(Formula)
            Me(CurrentRow, Col, 0) = ValuesFormatted(Col, expr.Evaluate)

            Me.PerformLayout()
            Reload()

        Catch ex As Exception
            ' Errors go to SendError and are not thrown, so a formula that fails leaves its target
            ' cell unchanged.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

#End Region

#Region " SORTING "

    Protected Overrides Sub OnSortingRangeRows(ByVal e As SortRangeRowsEventArgs)
        ' Returning without the base call is what blocks the sort.
        If blnSortRows = False Then Exit Sub
        If blnSortable = False Then Exit Sub
        MyBase.OnSortingRangeRows(e)
    End Sub

#End Region

#Region " ROWCOLORIIF "

    ''' <summary>
    ''' Registers a colour rule that runs against the current row each time focus leaves a cell. The
    ''' rules persist through ClearArrays.
    ''' </summary>
    Public Sub RowColorIIf(ByVal Expression As String, ByVal TrueColor As Color, ByVal FalseColor As Color)

        Dim arrX() As Object

        Try
            arrX = New Object() {Expression, TrueColor, FalseColor}
            arrLineColorIIF.Add(arrX)

        Catch ex As Exception
            Throw New Exception("RowColorIf gerou uma exceção!" & ex.Message)
        End Try
    End Sub

    Private Sub StartInternalIFs()
        Dim intCol As Short
        Dim Expression As String
        Dim TrueColor, FalseColor As Color
        ' Each rule paints the whole row, so with several rules the last one in the list decides
        ' the final colour.
        For intCol = 0 To arrLineColorIIF.Count - 1
            Expression = CStr(arrLineColorIIF(intCol)(0))
            TrueColor = CType(arrLineColorIIF(intCol)(1), Color)
            FalseColor = CType(arrLineColorIIF(intCol)(2), Color)
            RowColorIIfSet(Expression, TrueColor, FalseColor)
        Next
    End Sub

    ''' <summary>
    ''' Builds an NCalc condition from the current row. Numeric columns are reparsed in the current
    ''' culture and reprinted in invariant form; text and date columns are wrapped in single quotes. Example: "[2]
    ''' &gt; 100" with "150" in an integer column becomes "150 &gt; 100" and paints TrueColor.
    ''' </summary>
    Private Sub RowColorIIfSet(ByVal Formula As String, ByVal TrueColor As Color, ByVal FalseColor As Color)
        Try
            Dim strCaption As String
            Dim strValue As String
            Dim NumberField As Integer

            '
            '   Realiza a varredura em todas as colunas
            '
            For NumberField = 0 To ColumnsCount - 1
                ' Only positions that hold a cell are substituted. A marker for an empty cell
                ' stays in the expression as written.
                If Not (Me.Item(CurrentRow, NumberField) Is Nothing) Then
                    '
                    '   Cria texto para substituição de colunas
                    '
                    strCaption = "[" & NumberField & "]"
                    '
                    '   Atribui os valores dos campos na fórmula original
                    '
                    Select Case arrCellType(NumberField)
                        Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                            strValue = Trim(CStr(Me(CurrentRow, NumberField, 0)))
                            ' CInt parses the cell text in the current culture and rounds, so the
                            ' expression always receives a whole number.
                            strValue = CInt(strValue).ToString
                        Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                            strValue = Trim(CStr(Me(CurrentRow, NumberField, 0)))
                            strValue = CDbl(strValue).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        Case TypeCode.DateTime
                            ' Date text is quoted like any other text, so comparisons on it are
                            ' string comparisons.
                            strValue = "'" & Trim(CStr(Me(CurrentRow, NumberField, 0))) & "'"
                        Case Else
                            strValue = "'" & Trim(CStr(Me(CurrentRow, NumberField, 0))) & "'"
                    End Select

                    Formula = Replace(Formula, strCaption, strValue)
                End If
            Next

            Dim expr As New NCalc.Expression(Formula)
            If expr.Evaluate = True Then
                RowColor(CShort(CurrentRow), TrueColor)
            Else
                RowColor(CShort(CurrentRow), FalseColor)
            End If

            Me.PerformLayout()
            ' Reload runs after every rule, which also re-applies column widths and refocuses the
            ' current cell.
            Reload()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

#End Region

#Region " VERIFICA QUERY AO MUDAR DE COLUNA (APÓS EDIÇÃO) "

    ''' <summary>
    ''' verifica query na redefinição do value da coluna
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VerificaQuery()
        ' Finds the first AddCellSQL query for the edited column and fills its [n] markers from
        ' the current row. The result is handed to SetSQL.
        Dim arrValues As Array
        Dim strSQL As String = ""
        Dim strValue As String = ""
        Dim intCol As Short


        If arrCellEndEdit.Count = 0 Then
            Exit Sub
        End If

        With Me
            For intCol = 0 To arrCellEndEdit.Count - 1
                If arrCellEndEdit(intCol)(0) = CurrentCol Then
                    strSQL = arrCellEndEdit(intCol)(1)
                    Exit For
                End If
            Next
        End With

        If IsEmpty(strSQL) Then Exit Sub     '//Não achou


        ' Splits on single spaces and turns the brackets in the token after each "as" into
        ' underscores, so an alias like [1] is not filled. For example, "select x as [1] where id
        ' = [0]" keeps the alias as _1_ and takes column 0's text for [0]. The rejoined string
        ' also gains a leading space.
        arrValues = Split(strSQL, " ")
        strSQL = String.Empty
        For intCol = 0 To arrValues.Length - 1
            If strValue.ToLower = "as" Then
                arrValues(intCol) = arrValues(intCol).ToString.Replace("[", "_")
                arrValues(intCol) = arrValues(intCol).ToString.Replace("]", "_")
            End If
            strValue = arrValues(intCol).ToString
            strSQL = strSQL & " " & arrValues(intCol)
        Next


        '//
        '//Substitui valores do grid na string de comando
        '//
        With Me
            For intCol = 0 To .ColumnsCount - 1
                ' Every column index is tried in turn, and each marker is replaced by that cell's
                ' current value as text.
                strSQL = Replace(strSQL, "[" & intCol & "]", .TextMatrix(CurrentRow, intCol, 0))
            Next
        End With

        SetSQL(strSQL)

    End Sub

    ''' <summary>
    ''' Monta a query para a atualização imediata do Grid
    ''' </summary>
    ''' <param name="strSQL"></param>
    ''' <remarks></remarks>
    Private Sub SetSQL(ByVal strSQL As String)

    End Sub
#End Region

#Region " EVENTOS GERADOS "

    ''' <summary>
    ''' Diferentes efeitos ao pressionar teclas especiais
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MeCellEvents_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MeCellEvents.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Escape

            Case Windows.Forms.Keys.Delete

        End Select
    End Sub

#End Region

#Region " CELL EVENT ARGS "

    ''' <summary>
    ''' Arguments for the click, double-click and focus events, with the row, column and value
    ''' captured when the event is raised. Setting Cancel stores True whatever value is given and
    ''' then throws. The click and double-click handlers catch that exception, while the focus
    ''' handlers let it propagate.
    ''' </summary>
    Public Class CellClickEventArgs
        Inherits EventArgs

        Public RowIndex, ColIndex As Integer
        Public Value As Object
        Private MeCancel As Boolean

        Sub New(ByVal Row As Integer, ByVal Column As Integer, ByVal Value As Object)
            RowIndex = Row
            ColIndex = Column
            Me.Value = Value
        End Sub

        Public Property Cancel() As Boolean
            Get
                Return MeCancel
            End Get
            Set(ByVal value As Boolean)
                MeCancel = True
                Throw New Exception
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Hides the base Cancel. Setting it to True sends an Escape keystroke and then throws, so the
    ''' raising handler stops at that point, and setting it to False only records the value.
    ''' Cell_CellBeginEdit turns the exception into a cancelled edit, and the end-edit handler
    ''' swallows it.
    ''' </summary>
    Public Class CellCancelEventArgs
        Inherits System.ComponentModel.CancelEventArgs
        '
        ' Fornece informações para os eventos
        '
        Public RowIndex, ColIndex As Integer
        Public Value As Object
        Public ValueOld As Object
        Private MeCancel As Boolean

        Sub New(ByVal Row As Integer, ByVal Column As Integer, ByVal Value As Object, ByVal ValueOld As Object)
            RowIndex = Row
            ColIndex = Column
            Me.Value = Value
            Me.ValueOld = ValueOld
        End Sub

        Public Shadows Property Cancel() As Boolean
            Get
                Return MeCancel
            End Get
            Set(ByVal Value As Boolean)
                MeCancel = Value
                If Value Then
                    SendKeys.Send("{ESC}")
                    Throw New Exception()
                End If
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The base IndexRangeEventArgs covers one row starting at Row. Cancel here is a plain flag,
    ''' and RowDelete does not read it back.
    ''' </summary>
    Public Class RowEventArgs
        Inherits IndexRangeEventArgs

        Public RowIndex, ColIndex As Integer
        Public Value As Object
        Private MeCancel As Boolean

        Sub New(ByVal Row As Integer, ByVal Column As Integer, ByVal Value As Object)
            MyBase.New(Row, 1)
            RowIndex = Row
            ColIndex = Column
            Me.Value = Value
        End Sub

        Public Property Cancel() As Boolean
            Get
                Return MeCancel
            End Get
            Set(ByVal value As Boolean)
                MeCancel = value
            End Set
        End Property

    End Class

#End Region

End Class
