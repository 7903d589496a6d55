' A dialog form that holds two CustomEvents instances declared WithEvents and closes itself when
' the OK button is clicked.
Imports SourceGrid.Cells.Controllers

Public Class MivirexSourceGridInfo
    Private WithEvents clickEvent As New CustomEvents()
    Private WithEvents clickMe As New CustomEvents()
    Private Sub LptPrint()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
