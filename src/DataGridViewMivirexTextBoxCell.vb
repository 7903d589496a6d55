' Sets up the editor for each cell of DataGridViewMivirexTextBoxColumn. When editing starts, it
' puts the cell value into the grid's MivirexTextBoxEditingControl and copies the column's mask,
' data type, length and casing onto it. Every cell in a column therefore edits with the same
' settings, and new rows start as an empty string.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class DataGridViewMivirexTextBoxCell
    Inherits DataGridViewTextBoxCell

    Private pColumn As DataGridViewMivirexTextBoxColumn

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        Try
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            ' This cast assumes the cell sits in a DataGridViewMivirexTextBoxColumn. In any other
            ' column it throws and ends in the catch below.
            Me.pColumn = CType(Me.OwningColumn, DataGridViewMivirexTextBoxColumn)
            ' The grid has already created this editor from EditType, so the cast holds as long as
            ' EditType returns MivirexTextBoxEditingControl.
            Dim ctl As MivirexTextBoxEditingControl = CType(Me.DataGridView.EditingControl, MivirexTextBoxEditingControl)
            ' A Nothing value gives empty text. DBNull is not Nothing, so it goes through
            ' ToString, which also returns an empty string.
            If Not IsNothing(Me.Value) Then
                ctl.Text = Me.Value.ToString
            Else
                ctl.Text = ""
            End If
            ctl.Mascara = Me.pColumn.Mascara
            ctl.TipoDados = Me.pColumn.TipoDados
            ctl.BorderStyle = BorderStyle.FixedSingle
            ctl.MaxLength = Me.pColumn.MaxLength
            ctl.CharacterCasing = Me.pColumn.CharacterCasing
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Public Overrides ReadOnly Property EditType() As System.Type
        Get
            Return GetType(MivirexTextBoxEditingControl)
        End Get
    End Property
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            Return ""
        End Get
    End Property

End Class
