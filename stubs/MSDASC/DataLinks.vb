' Stand-in for the OLE DB DataLinks object (MSDASC, COM, Windows only), made by
' CreateObject("DataLinks"): PromptNew asks for a connection string in a small dialog.

<Runtime.InteropServices.ProgId("DataLinks")>
Public Class DataLinks
    ''' <summary>
    ''' The window that owns the dialog.
    ''' </summary>
    Public Property hWnd As IntPtr

    ''' <summary>
    ''' Nothing when cancelled; otherwise a connection holding the string typed.
    ''' </summary>
    Public Function PromptNew() As Object
        Using frm As New Form With {.Text = "Propriedades de Vínculo de Dados", .ClientSize = New Size(420, 90), .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen, .MinimizeBox = False, .MaximizeBox = False}
            Dim txt As New TextBox With {.Location = New Point(10, 28), .Width = 400, .Name = "txtConnectionString"}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(254, 58)}
            Dim cancel As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel, .Location = New Point(335, 58)}
            frm.Controls.AddRange({New Label With {.Text = "String de conexão:", .Location = New Point(10, 8), .AutoSize = True}, txt, ok, cancel})
            frm.AcceptButton = ok
            frm.CancelButton = cancel
            If frm.ShowDialog(Control.FromHandle(hWnd)) <> DialogResult.OK Then Return Nothing
            Return New ADODB.Connection With {.ConnectionString = txt.Text}
        End Using
    End Function
End Class
