' Stand-in for ScintillaNET's Scintilla editor: a RichTextBox with the members RePro's forms call.
' Text, selection, search with highlight of the found text and dropped files do the real work;
' styles, margins, indentation, caret and configuration settings are kept but not drawn.

Public Enum SmartIndent
    None
    CPP
End Enum

Public Enum WhitespaceMode
    Invisible
    VisibleAlways
End Enum

Public Enum WrapMode
    None
    Word
End Enum

<Flags>
Public Enum SearchFlags
    None = 0
    WholeWord = 2
    MatchCase = 4
    WordStart = &H100000
End Enum

Public Class Style
    Public Property FontName As String
    Public Property ForeColor As Color
    Public Property BackColor As Color
End Class

Public Class StyleCollection
    Public ReadOnly Property [Default] As New Style
    Public ReadOnly Property Max As New Style
    Public ReadOnly Property LineNumber As New Style
    Public ReadOnly Property LastPredefined As New Style
    Public ReadOnly Property IndentGuide As New Style
    Public ReadOnly Property ControlChar As New Style
    Public ReadOnly Property BraceLight As New Style
    Public ReadOnly Property BraceBad As New Style
End Class

Public Class Margin
    Public Property Width As Integer
    Public Property IsClickable As Boolean
End Class

Public Class MarginCollection
    Public ReadOnly Property Margin0 As New Margin
    Public ReadOnly Property Margin1 As New Margin
    Public ReadOnly Property Margin2 As New Margin
End Class

Public Class Indentation
    Public Property UseTabs As Boolean
    Public Property ShowGuides As Boolean
    Public Property TabWidth As Integer
    Public Property IndentWidth As Integer
    Public Property SmartIndentType As SmartIndent
End Class

Public Class ConfigurationManager
    Public Property CustomLocation As String
    Public Property Language As String
End Class

Public Class CaretInfo
    Public Property HighlightCurrentLine As Boolean
    Public Property CurrentLineBackgroundAlpha As Integer
    Public Property CurrentLineBackgroundColor As Color
End Class

Public Class Whitespace
    Public Property Mode As WhitespaceMode
End Class

Public Class EndOfLine
    Public Property IsVisible As Boolean
End Class

Public Class LineWrap
    Private ReadOnly owner As Scintilla
    Friend Sub New(ByVal owner As Scintilla)
        Me.owner = owner
    End Sub
    Public Property Mode As WrapMode
        Get
            Return If(owner.WordWrap, WrapMode.Word, WrapMode.None)
        End Get
        Set(ByVal value As WrapMode)
            owner.WordWrap = (value = WrapMode.Word)
        End Set
    End Property
End Class

Public Class Selection
    Private ReadOnly owner As Scintilla
    Friend Sub New(ByVal owner As Scintilla)
        Me.owner = owner
    End Sub
    Public ReadOnly Property Text As String
        Get
            Return owner.SelectedText
        End Get
    End Property
End Class

''' <summary>
''' A found piece of text: its start and length in the editor's text.
''' </summary>
Public Class Range
    Public ReadOnly Property Start As Integer
    Public ReadOnly Property Length As Integer
    Public Sub New(ByVal start As Integer, ByVal length As Integer)
        Me.Start = start
        Me.Length = length
    End Sub
End Class

Public Class FindReplace
    Private ReadOnly owner As Scintilla
    ''' <summary>
    ''' Window is an empty form with no find or replace controls, unlike ScintillaNET's find/replace
    ''' dialog.
    ''' </summary>
    Public ReadOnly Property Window As New Form With {.Text = "Find/Replace", .ShowInTaskbar = False}
    Friend Sub New(ByVal owner As Scintilla)
        Me.owner = owner
    End Sub

    ''' <summary>
    ''' Every place where the text occurs (ignoring case unless MatchCase); WordStart and WholeWord
    ''' keep only those at the start of a word, or making a whole word.
    ''' </summary>
    Public Function FindAll(ByVal searchString As String, ByVal flags As SearchFlags) As List(Of Range)
        Dim found As New List(Of Range)
        If String.IsNullOrEmpty(searchString) Then Return found
        Dim comparison = If(flags.HasFlag(SearchFlags.MatchCase), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Dim text As String = owner.Text
        Dim i As Integer = text.IndexOf(searchString, comparison)
        While i >= 0
            ' Word edges test only letters and digits, so an underscore breaks a word here,
            ' although Scintilla counts it as a word character by default.
            Dim startsWord = i = 0 OrElse Not Char.IsLetterOrDigit(text(i - 1))
            Dim endsWord = i + searchString.Length >= text.Length OrElse Not Char.IsLetterOrDigit(text(i + searchString.Length))
            If (Not flags.HasFlag(SearchFlags.WordStart) OrElse startsWord) AndAlso (Not flags.HasFlag(SearchFlags.WholeWord) OrElse (startsWord AndAlso endsWord)) Then
                found.Add(New Range(i, searchString.Length))
            End If
            ' Searching again from i + 1 lets matches overlap. For example, "aa" in "aaa" gives
            ' starts 0 and 1, where ScintillaNET resumes after the end of each match and finds
            ' only 0.
            i = text.IndexOf(searchString, i + 1, comparison)
        End While
        Return found
    End Function

    ''' <summary>
    ''' Keeps the ranges as the marked ones (the editor's margin markers are not drawn).
    ''' </summary>
    Private ReadOnly marked As New List(Of Range)

    Public Sub MarkAll(ByVal ranges As List(Of Range))
        marked.Clear()
        marked.AddRange(ranges)
    End Sub

    ''' <summary>
    ''' Paints the background of each range yellow.
    ''' </summary>
    Public Sub HighlightAll(ByVal ranges As List(Of Range))
        Dim keepStart = owner.SelectionStart, keepLength = owner.SelectionLength
        For Each r In ranges
            owner.Select(r.Start, r.Length)
            ' The yellow goes into the text's own formatting and nothing here ever clears it,
            ' unlike ScintillaNET's highlight, which marks the ranges with an indicator.
            owner.SelectionBackColor = Color.Yellow
        Next
        owner.Select(keepStart, keepLength)
    End Sub
End Class

Public Class FileDropEventArgs
    Inherits EventArgs
    Public ReadOnly Property FileNames As String()
    Public Sub New(ByVal fileNames As String())
        Me.FileNames = fileNames
    End Sub
End Class

Public Class Scintilla
    Inherits RichTextBox
    Implements System.ComponentModel.ISupportInitialize

    Public ReadOnly Property Styles As New StyleCollection
    Public ReadOnly Property Margins As New MarginCollection
    Public ReadOnly Property Indentation As New Indentation
    Public ReadOnly Property ConfigurationManager As New ConfigurationManager
    Public ReadOnly Property Caret As New CaretInfo
    Public ReadOnly Property Whitespace As New Whitespace
    Public ReadOnly Property EndOfLine As New EndOfLine
    Public ReadOnly Property LineWrap As LineWrap
    Public ReadOnly Property Selection As Selection
    Public ReadOnly Property FindReplace As FindReplace
    Public Property IsBraceMatching As Boolean

    ''' <summary>
    ''' Raised when files are dropped on the editor.
    ''' </summary>
    Public Event FileDrop As EventHandler(Of FileDropEventArgs)

    Public Sub New()
        LineWrap = New LineWrap(Me)
        Selection = New Selection(Me)
        FindReplace = New FindReplace(Me)
        WordWrap = False
        AcceptsTab = True
        DetectUrls = False
        Font = New Font(FontFamily.GenericMonospace, 9)
    End Sub

    Public Property IsReadOnly As Boolean
        Get
            Return [ReadOnly]
        End Get
        Set(ByVal value As Boolean)
            [ReadOnly] = value
        End Set
    End Property

    Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
        MyBase.OnDragDrop(e)
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then RaiseEvent FileDrop(Me, New FileDropEventArgs(CType(e.Data.GetData(DataFormats.FileDrop), String())))
    End Sub

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class
