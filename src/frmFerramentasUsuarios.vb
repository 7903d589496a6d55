Public Class frmFerramentasUsuarios

    Private Sub frmFerramentasUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Enabled = False

        With Me.cmbUsuarios

            .Add("ADMINISTRADOR", "admin", "")

            .Add("USUÁRIO", "user", "")

            .SelectedIndex = 1

        End With

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Checks run in order (new password present, confirmation present, both equal after trimming),
    ''' and each failure focuses the offending box and exits before GravarDados runs.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If modFuncoes.IsEmpty(txtSenha0.Text) Then

            MsgBox("Digite a nova senha!", vbExclamation)

            Me.txtSenha0.Select()

            Exit Sub

        End If

        If modFuncoes.IsEmpty(txtSenha1.Text) Then

            MsgBox("Confirme a nova senha!", vbExclamation)

            Me.txtSenha1.Select()

            Exit Sub

        End If

        ' Leading and trailing spaces are ignored, so "abc " matches "abc", and GravarDados saves
        ' the trimmed value as well.
        If Not txtSenha0.Text.Trim = txtSenha1.Text.Trim Then

            MsgBox("Confirmação de senha não confere!", vbExclamation)

            Me.txtSenha1.Select()

            Exit Sub

        End If

        GravarDados()

    End Sub

    Private Sub GravarDados()

        Try

            Dim objCrypto As ClsCrypto = New ClsCrypto

            Dim senha As String

            ' The trimmed password is joined to strMySysPassword with "|" before hashing, so the
            ' stored value depends on both.
            senha = Me.txtSenha1.Text.Trim & "|" & strMySysPassword

            senha = objCrypto.GeraHashMD5(senha)

            ' Single quotes in the selected user value are doubled for the SQL literal, and a null
            ' value becomes an empty string.
            mySQLite.Execute("UPDATE usuarios SET senha='" & senha & "' " & _
                                     "WHERE usuario = '" & Replace(CStr(TrataNull(Me.cmbUsuarios.Value(), TypeCode.String, "")), "'", "''") & "'")

            MsgBox("Senha trocada com sucesso!", vbExclamation)

        Catch ex As Exception

            ' Any exception, whether from hashing or the update, goes to SendError, and the
            ' success message is skipped.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")

        End Try

    End Sub

End Class
