''' <summary>
''' Grid column whose cells edit through a masked box (DataGridViewMaskedEditCell). The mask,
''' prompt character, validating type and null rule set here are copied to the editor every time
''' one of its cells starts editing.
''' </summary>
Public Class DataGridViewMaskedEditColumn
    Inherits DataGridViewColumn

    Public Sub New()
        MyBase.New(New DataGridViewMaskedEditCell)
    End Sub

    Public Property AceitarNulo() As Boolean
    Public Property Mask() As String = ""
    Public Property PromptChar() As Char = "_"c
    Public Property ValidatingType() As Type = GetType(String)

End Class
