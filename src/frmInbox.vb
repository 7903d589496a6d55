Imports System.IO

Public Class FrmInbox

    ''' <summary>
    ''' The mail object must have its server, credentials and port set before ConnectSSL is called,
    ''' and attachments are saved only after the connection step.
    ''' </summary>
    Private Sub CmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDownload.Click
        Dim objmail As New angMail
        With objmail
            .POPServer = "pop.gmail.com"
            .UserName = "caixa.entrada@mail.example"
            .PassWord = "<PASSWORD>"
            .Port = 995
            .ConnectSSL()
            .SalvarAnexos()
        End With
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim oDataStream = CreateObject("ADODB.Stream")
        Dim myMail As Object = CreateObject("CDO.Message")

        ' This replaces the new ADODB.Stream with the message's own stream, so loading the file
        ' fills myMail itself.
        oDataStream = myMail.GetStream
        oDataStream.Type = ADODB.StreamTypeEnum.adTypeText
        oDataStream.LoadFromFile("c:\email.eml") '; para abrir o arquivo original
        ' Flush commits the loaded text to the message so that its Attachments reflect the file.
        oDataStream.Flush()
        'TRABALHAR COM ANEXOS

        Dim pastaAnexos As String = Path.GetFullPath("C:\")
        For Each anexo In myMail.Attachments
            Dim nomeAnexo As String = Path.GetFileName(CStr(anexo.FileName))
            If String.IsNullOrEmpty(nomeAnexo) Then Continue For
            ' The target path is normalized, so "a.pdf" becomes "C:\a.pdf", whose directory "C:\"
            ' matches the root folder.
            Dim destino As String = Path.GetFullPath(Path.Combine(pastaAnexos, nomeAnexo))
            ' Any attachment whose path resolves outside the root folder is skipped.
            If Not String.Equals(Path.GetDirectoryName(destino), pastaAnexos, StringComparison.OrdinalIgnoreCase) Then Continue For
            anexo.SaveToFile(destino)
        Next

    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click

            Dim arquivosDeMail As String() = Directory.GetFiles(strAppPath & "\mails\", "*.eml")
            For Each arquivo As String In arquivosDeMail
                Try
                    Dim fs As System.IO.FileStream
                    ' Each file opens for read and write, and an IOException skips that file
                    ' silently.
                    fs = System.IO.File.Open(arquivo, System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite)
                    Dim myMail As New angEMLReader(fs)
                    ' The reader gets the stream while it is open, and the stream is closed right
                    ' after.
                    fs.Close()
                Catch ex As System.IO.IOException
                End Try

            Next

    End Sub


End Class
