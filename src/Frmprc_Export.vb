''' <summary>
''' Provides a grid cell whose edits go through a masked text box control. When editing begins, the
''' cell caches its owning column, points the editing control at the grid, loads the current value
''' and copies the column's AceitarNulo, ValidatingType, Mask and PromptChar onto it. The editing
''' control hands its text back to the grid as the formatted value, sending it through ValidaData or
''' ValidaHora first when the mask matches. Each text change marks the control changed and the
''' grid's current cell dirty, so the grid reference must be set before any text is assigned.
''' </summary>
Public Class DataGridViewMaskedEditCell
    Inherits DataGridViewTextBoxCell

    ''' <summary>
    ''' Stays Nothing until InitializeEditingControl runs, and ValueType depends on it.
    ''' </summary>
    Private pColumn As DataGridViewMaskedEditColumn

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, _
                                                  ByVal initialFormattedValue As Object, _
                                                  ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        ' Set the value of the editing control to the current cell value. Under Mono the text box
        ' cell's own version puts a plain text box in place of the editor, so it is skipped there.
        If Type.GetType("Mono.Runtime") Is Nothing Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, _
            dataGridViewCellStyle)

        ' The cast assumes the cell sits in a DataGridViewMaskedEditColumn; with any other column
        ' type CType throws InvalidCastException.
        pColumn = CType(Me.OwningColumn,   _
            DataGridViewMaskedEditColumn)

        'Obtem o objeto MaskedEditControl e aplica os parametros definidos.
        Dim editor As MaskedEditEditingControl = _
            CType(DataGridView.EditingControl, MaskedEditEditingControl)

        ' Assigned before Text so that OnTextChanged, which calls NotifyCurrentCellDirty on this
        ' grid, has a grid to notify.
        editor.EditingControlDataGridView = DataGridView

        ' A Nothing value loads as an empty string, and any other value goes in through ToString
        ' before the column's mask is set below.
        If Not IsNothing(Value) Then
            editor.Text = Me.Value.ToString
        Else
            editor.Text = ""
        End If

        editor.AceitarNulo = pColumn.AceitarNulo
        editor.ValidatingType = pColumn.ValidatingType
        editor.Mask = pColumn.Mask
        editor.PromptChar = pColumn.PromptChar
        editor.BorderStyle = BorderStyle.FixedSingle

    End Sub

    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            ' Return the type of the editing contol 
            Return GetType(MaskedEditEditingControl)
        End Get
    End Property

    ''' <summary>
    ''' Before the first edit the grid sees no value type; afterwards it sees the column's
    ''' ValidatingType.
    ''' </summary>
    Public Overrides ReadOnly Property ValueType() As System.Type
        Get
            ' Return the type of the value
            If pColumn Is Nothing Then
                Return Nothing
            Else
                Return pColumn.ValidatingType
            End If

        End Get
    End Property

    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' Use an empty string as the default value.
            Return ""
        End Get
    End Property

End Class


''' <summary>
''' Controle de edicao de grade para celulas mascaradas
''' </summary>
''' <remarks></remarks>
Friend Class MaskedEditEditingControl
    Inherits MivirexMaskedTextBox
    Implements IDataGridViewEditingControl
    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer
    Private LastValue As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reading goes through GetEditingControlFormattedValue and so can rewrite Text; the setter
    ''' ignores any value that is not a String.
    ''' </summary>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Formatting)
        End Get
        Set(ByVal value As Object)
            If TypeOf value Is String Then
                Me.Text = value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' When AceitarNulo is set and Text equals Prompt, the text is returned before the mask format
    ''' is changed. Otherwise TextMaskFormat is switched to include prompts and literals, and Text
    ''' may be reassigned, which can raise OnTextChanged and mark the cell dirty merely because the
    ''' grid read the value.
    ''' </summary>
    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        'esta condicao impede que qdo o campo for nulo um prompts seja enviado.
        If Me.AceitarNulo And Me.Text = Me.Prompt Then Return Me.Text

        'irá enviar o conteudo do campo junto com a mascara de entrada de dados
        Me.TextMaskFormat = MaskFormat.IncludePromptAndLiterals

        ' Only these exact mask strings are matched; any other mask, such as "00/00/00", returns
        ' Text unchanged.
        Select Case Mask
            Case "00/00/0000"
                Me.Text = ValidaData(Me.Text, Mask)
            Case "99:99", "99h99", "00:00"
                Me.Text = ValidaHora(Me.Text, Mask)
        End Select

        Return Me.Text
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As System.Windows.Forms.DataGridViewCellStyle) Implements System.Windows.Forms.IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.ForeColor = dataGridViewCellStyle.ForeColor
        Me.BackColor = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return Me.rowIndexNum
        End Get
        Set(ByVal value As Integer)
            Me.rowIndexNum = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As System.Windows.Forms.Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlWantsInputKey
        Return True
    End Function

    ''' <summary>
    ''' Left empty, so selectAll is ignored and the selection is not changed when editing starts.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements System.Windows.Forms.IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As System.Windows.Forms.DataGridView Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return Me.dataGridViewControl
        End Get
        Set(ByVal value As System.Windows.Forms.DataGridView)
            Me.dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements System.Windows.Forms.IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            Me.valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As System.Windows.Forms.Cursor Implements System.Windows.Forms.IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return Me.Cursor
        End Get
    End Property

    Protected Overrides Sub OnTextChanged(ByVal eventargs As System.EventArgs)
        ' Notify the DataGridView that the contents of the cell
        ' have changed.
        Me.valueIsChanged = True
        ' Throws NullReferenceException if EditingControlDataGridView has not been assigned yet.
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(eventargs)
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
    End Sub
End Class
