''' <summary>
''' Asks the value of one {@variable} of the SQL console.
''' </summary>
Public Class frmQueryEditorVarStrings

    ''' <summary>
    ''' The value typed for the variable, starting from its stored value; the stored value when
    ''' cancelled.
    ''' </summary>
    Public Function ShowMe(ByVal Nome As String, ByVal Valor As String) As String
        lblVariavel.Text = Nome
        txtValor.Text = Valor
        If ShowDialog() = DialogResult.OK Then Return txtValor.Text
        Return Valor
    End Function

End Class
