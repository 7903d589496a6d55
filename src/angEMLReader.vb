Imports System.IO
Imports MimeKit

''' <summary>
''' One .eml message, read from the stream it comes in.
''' </summary>
Public Class angEMLReader

    Private objMensagem As MimeMessage

    Public Sub New(ByVal fs As FileStream)
        objMensagem = MimeMessage.Load(fs)
    End Sub

End Class
