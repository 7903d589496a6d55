Public Class frmLogin
    Private blnSplashStart As Boolean

    Public Property SplashStart() As Boolean
        Get
            SplashStart = blnSplashStart
        End Get

        Set(value As Boolean)
            blnSplashStart = value
        End Set
    End Property


    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim intApenas As Integer
        'Checando se o Nivel de Permissão foi definido no módulo de declarações 
        If txtSenha.Text.Trim <> strMySysPassword Then
            'Checando o Nível de PErmissão
            intApenas = VerificaPermissao()
            'Senha inválida
            If intApenas = 0 Then
                'Informando
                MsgBox("Usuário ou senha incorreta!", MsgBoxStyle.Exclamation)
                'selecionando o txtSenha
                txtSenha.Select()
                'Saindo da procedure
                Exit Sub
            End If
        Else
            '0 - SEM RESTRICAO
            intApenas = 0
        End If
        'fechar o form
        Me.Close()

        'Checagem de permissão
        With MDIMain
            'Maximize
            .WindowState = FormWindowState.Maximized
            'Ocultando ou mostrando os menus
            .HideMenu(intApenas)
            'exibindo
            .Visible = True
            'garantindo o foco
            .BringToFront()
            'Ocultando Systray
            .systrayRepro.Visible = False
        End With


    End Sub

    Private Function VerificaPermissao() As Integer
        Try
            Dim strSQL As String
            Dim myClsCrypto As New ClsCrypto
            Dim strParam, strHash As String
            Dim intNivel As Integer

            strParam = txtSenha.Text.Trim & "|" & strMySysPassword
            strHash = myClsCrypto.GeraHashMD5(strParam)


            strSQL = "SELECT nivel FROM usuarios WHERE usuario = '" & Replace(TrataNull(cmbUsuario.Value, TypeCode.String, ""), "'", "''") & "' " & _
                     "AND senha = '" & strHash & "'"

            mySQLite.Query(strSQL)

            If Not mySQLite.EOF Then
                intNivel = mySQLite("nivel")
            End If

            Return intNivel
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally

        End Try
    End Function


    'Se cancelar, aborta todo o programa!
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        If blnSplashStart = True Then
            End
        End If
        Me.Close()
        With MDIMain
            If .Visible = False Then
                .Visible = False
            Else
                End
            End If
        End With
    End Sub

    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        frmSplash.Visible = False
    End Sub
    'Carragando informações iniciais
    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Criando o login
        With cmbUsuario
            .Add("ADMINISTRADOR", "admin", "")
            .Add("USUARIO", "user", "")
            'selecionando a primeira ação do combo
            .SelectedIndex = 0
        End With
        'Selecionando o TextBox da senha
        txtSenha.Select()
    End Sub

End Class
