''' <summary>
''' Grid editing control for typed cells; it formats the value according to TipoDados and its mask
''' (custom or predefined) when the grid reads it.
''' </summary>
Friend Class MivirexTextBoxEditingControl
    Inherits MivirexTextBox
    Implements IDataGridViewEditingControl

    Private dataGridViewControl As DataGridView
    Private valueIsChanged As Boolean = False
    Private rowIndexNum As Integer

    Public Sub New()
        ' Letters typed into the cell are stored in upper case whatever the TipoDados.
        Me.CharacterCasing = CharacterCasing.Upper
    End Sub

    ''' <summary>
    ''' Reading runs AplicaDados, which builds a new string without touching Text; the setter
    ''' ignores non-String values.
    ''' </summary>
    Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            Return Me.GetEditingControlFormattedValue(DataGridViewDataErrorContexts.Formatting)
        End Get
        Set(ByVal value As Object)
            If TypeOf value Is String Then
                Text = value.ToString
            End If
        End Set
    End Property

    ''' <summary>
    ''' The grid stores this string in the cell, so even Numerico and Monetario cells receive
    ''' formatted text rather than a number.
    ''' </summary>
    Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Return AplicaDados()
    End Function

    Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
        Me.Font = dataGridViewCellStyle.Font
        Me.ForeColor = dataGridViewCellStyle.ForeColor
        Me.BackColor = dataGridViewCellStyle.BackColor
    End Sub

    Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return Me.rowIndexNum
        End Get
        Set(ByVal value As Integer)
            Me.rowIndexNum = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(ByVal key As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        Return True
    End Function

    ''' <summary>
    ''' Left empty, so selectAll is ignored.
    ''' </summary>
    Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return Me.dataGridViewControl
        End Get
        Set(ByVal value As DataGridView)
            Me.dataGridViewControl = value
        End Set
    End Property

    Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return Me.valueIsChanged
        End Get
        Set(ByVal value As Boolean)
            Me.valueIsChanged = value
        End Set
    End Property

    Public ReadOnly Property EditingPanelCursor() As System.Windows.Forms.Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return Me.Cursor
        End Get
    End Property

    Protected Overrides Sub OnTextChanged(ByVal eventargs As System.EventArgs)
        ' Notify the DataGridView that the contents of the cell
        ' have changed.
        valueIsChanged = True
        ' Requires EditingControlDataGridView to be set already; with no grid assigned this call
        ' throws NullReferenceException.
        Me.EditingControlDataGridView.NotifyCurrentCellDirty(True)
        MyBase.OnTextChanged(eventargs)
    End Sub

    ''' <summary>
    ''' Works on the trimmed Text. The alphanumeric types, and any TipoDados not listed in the
    ''' Select, get the trimmed text back as is. Any exception raised inside, such as from a failed
    ''' conversion, makes it return the untrimmed Text instead, so input that cannot be converted is
    ''' committed as typed.
    ''' </summary>
    Private Function AplicaDados() As String
        Try
            Dim DataResult As Object = ""
            Dim ResultString As String

            ResultString = Me.Text.Trim

            Select Case Me.TipoDados
                Case DataType.AlfanumericoComSimbolos, DataType.AlfanumericoSemSimbolos
                Case DataType.Monetario
                    ' Blank money becomes zero, so "   " is committed as a formatted zero rather
                    ' than empty.
                    If ResultString.Trim = String.Empty Then
                        DataResult = Convert.ToDecimal("0")
                    Else
                        ' TrataNull runs only on non-blank text; its result must parse as a
                        ' Decimal under the current culture, or the catch returns the raw text.
                        ResultString = TrataNull(ResultString, TypeCode.Decimal, "")
                        DataResult = Convert.ToDecimal(ResultString)
                    End If
                    ResultString = Format(DataResult, MascaraLostFocus_)
                ' For example "42" becomes 42 as a Long and is then formatted with
                ' MascaraLostFocus_, while "1.5" or a number past the Int64 range throws, so the
                ' catch hands back the raw text; blank input is formatted as zero.
                Case DataType.Numerico
                    If ResultString.Trim = String.Empty Then
                        ResultString = "0"
                    End If
                    DataResult = Convert.ToInt64(ResultString)
                    ResultString = Format(DataResult, MascaraLostFocus_)
            End Select
            Return ResultString

        Catch ex As Exception
            Return Me.Text
        End Try
    End Function
End Class
