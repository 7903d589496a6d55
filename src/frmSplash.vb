''' <summary>
''' The main form: shows the registration, opens RePro.db3 and the client connection, then hands
''' on to frmLogin. It stays alive hidden, since the program ends when it closes.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
        PegaConfiguracaoRePro()
        If Not blnStartRePro Then End
        Try
            mySQLite.Open(strMyDBString, "")
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False)
            End
        End Try
        PegaConexaoCliente()
        frmLogin.SplashStart = True
        frmLogin.Show()
    End Sub

End Class
