''' <summary>
''' Masked text box of the grid's masked cells: AceitarNulo tells whether an empty value is
''' accepted, and Prompt is the text the box holds when nothing was typed.
''' </summary>
Public Class MivirexMaskedTextBox
    Inherits System.Windows.Forms.MaskedTextBox

    Public Property AceitarNulo() As Boolean

    ''' <summary>
    ''' The empty mask as Text gives it under the current TextMaskFormat, e.g. "__/__/____" for
    ''' "00/00/0000" with prompt and literals.
    ''' </summary>
    Public ReadOnly Property Prompt() As String
        Get
            If MaskedTextProvider Is Nothing Then Return ""
            Dim vazio As System.ComponentModel.MaskedTextProvider = CType(MaskedTextProvider.Clone, System.ComponentModel.MaskedTextProvider)
            vazio.Clear()
            Return vazio.ToString(TextMaskFormat And MaskFormat.IncludePrompt, TextMaskFormat And MaskFormat.IncludeLiterals)
        End Get
    End Property

End Class
