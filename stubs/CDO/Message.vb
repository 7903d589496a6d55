' Stand-in for CDO's Message (COM, Windows only), made by CreateObject("CDO.Message"). GetStream
' gives the ADODB.Stream the message is read from; Attachments parses what was loaded into it
' (MimeKit) and lists the message's attachments, each with FileName and SaveToFile.
Imports MimeKit

<Runtime.InteropServices.ProgId("CDO.Message")>
Public Class Message
    Private ReadOnly objStream As New ADODB.Stream

    Public Function GetStream() As ADODB.Stream
        Return objStream
    End Function

    Public ReadOnly Property Attachments As List(Of Attachment)
        Get
            Using ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(objStream.ReadText()))
                Return MimeMessage.Load(ms).Attachments.OfType(Of MimePart).Select(Function(p) New Attachment(p)).ToList
            End Using
        End Get
    End Property
End Class

Public Class Attachment
    Private ReadOnly objParte As MimePart

    Friend Sub New(ByVal parte As MimePart)
        objParte = parte
    End Sub

    Public ReadOnly Property FileName As String
        Get
            Return objParte.FileName
        End Get
    End Property

    ''' <summary>Writes the attachment, decoded, to the file.</summary>
    Public Sub SaveToFile(ByVal FileName As String)
        Using fs As FileStream = File.Create(FileName)
            objParte.Content.DecodeTo(fs)
        End Using
    End Sub
End Class
