Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.IO

Public Class angMail

    ''' <summary>
    ''' Root for extracted attachments only; CreateDateDir adds a month subfolder under it. Whole
    ''' .eml files always go to strAppPath\mails\, whatever Folder holds.
    ''' </summary>
    Private OutPutFolder As String = strAppPath & "\mails\anexos\"
    Private POP3Account As String = ""
    Private USR As String = ""
    Private PWD As String = ""
    ''' <summary>
    ''' Both connect methods use this value as it stands, so ConnectSSL needs Port set to the
    ''' server's TLS port.
    ''' </summary>
    Private PNU As Integer = 110

    ''' <summary>
    ''' Filled by VarrerPasta and read by DesanexarEmails. It is never cleared, so a second
    ''' SalvarAnexos call lists earlier paths again; the File.Exists check skips the ones already
    ''' deleted.
    ''' </summary>
    Private lstMails As New ArrayList

#Region "PROPERTIES"

    Public Property Folder() As String
        Get
            Return OutPutFolder
        End Get
        Set(value As String)
            OutPutFolder = value
        End Set
    End Property

    Public Property POPServer() As String
        Get
            Return POP3Account
        End Get
        Set(value As String)
            POP3Account = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return USR
        End Get
        Set(value As String)
            USR = value
        End Set
    End Property

    Public Property PassWord() As String
        Get
            Return PWD
        End Get
        Set(value As String)
            PWD = value
        End Set
    End Property

    Public Property Port() As Integer
        Get
            Return PNU
        End Get
        Set(value As Integer)
            PNU = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs the whole download, save and delete cycle over an SslStream. Every exception, including
    ''' a failed TLS handshake, is reported through SendError and ends the session without QUIT.
    ''' </summary>
    Function ConnectSSL() As Integer
        Dim connection As TcpClient = Nothing
        Try

            Dim salvos As New List(Of Int16)
            connection = New TcpClient()
            Dim line As String
            Dim parts() As String
            Dim length As Int16
            Dim messages As String
            Dim message As String
            Dim endEmail As Boolean

            line = ""
            message = ""

            Dim sslStream As SslStream
            Dim _auth As Boolean

            connection.Connect(POP3Account.Trim, PNU)
            sslStream = New SslStream(connection.GetStream)
            sslStream.AuthenticateAsClient(POP3Account.Trim)
            _auth = sslStream.IsAuthenticated

            Dim sslWriter As New StreamWriter(sslStream)
            ' The server greeting is never read on its own, so each ReadLine below returns the
            ' reply to the previous command. Sending STAT twice makes the last read return the
            ' first STAT reply, and the second STAT reply is still waiting when the RETR loop
            ' starts.
            Dim sslReader As New StreamReader(sslStream)

            'Login API

            sslWriter.WriteLine("USER " & UserName.Trim)
            sslWriter.Flush()
            message = sslReader.ReadLine()

            sslWriter.WriteLine("PASS " & PassWord.Trim)
            sslWriter.Flush()
            message = sslReader.ReadLine()

            'Get Count of new Email
            sslWriter.WriteLine("STAT")
            sslWriter.Flush()
            message = sslReader.ReadLine()

            'Get Count of new Email
            sslWriter.WriteLine("Stat")
            sslWriter.Flush()
            message = sslReader.ReadLine()

            'Get Count of new Email
            parts = message.Split(" "c)
            ' A STAT reply such as "+OK 3 5120" gives 3 here. An -ERR reply or a count above the
            ' Int16 range throws, and the exception handler below catches it.
            length = CInt(parts(1))

            If length > 0 Then
                For index As Int16 = 1 To length

                    sslWriter.WriteLine("RETR " & index)
                    sslWriter.Flush()
                    messages = ""
                    message = ""
                    endEmail = False

                    message = sslReader.ReadLine()
                    ' For index 1, this line is the pending second STAT reply rather than the RETR
                    ' reply. Both start with +OK, so both pass this check.
                    If message.Substring(0, 4) = "-ERR" Then
                        Exit For
                    End If

                    While message <> "."

                        ' A closed connection stops reading this message, and what
                        ' was read so far is still saved.
                        If message Is Nothing Then
                            Exit While
                        End If

                        ' Leading lines containing +OK are skipped, which drops both the STAT
                        ' reply and the RETR status line. Once the first line without +OK arrives,
                        ' endEmail stays True, so later body lines containing +OK are kept.
                        If message.IndexOf("+OK") = -1 Then
                            endEmail = True
                        End If

                        If endEmail Then
                            messages = messages & message & Chr(13) & Chr(10)
                        End If

                        message = sslReader.ReadLine()
                    End While

                    ' A message with no kept lines is neither saved nor marked for deletion.
                    If messages.Trim <> String.Empty Then
                        If SalvarEmail(messages) Then salvos.Add(index)
                    End If

                Next

                ' Only the numbers whose message was saved are marked; POP3
                ' removes marked messages only when QUIT ends the session.
                For Each index As Int16 In salvos

                    sslWriter.WriteLine("DELE " & index)
                    sslWriter.Flush()
                    message = sslReader.ReadLine()
                Next

            End If

            ' POP3 applies DELE only after QUIT. If an exception skips this step, the server keeps
            ' every message, including those already saved.
            sslWriter.WriteLine("Quit ")
            sslWriter.Flush()
            message = sslReader.ReadLine()

        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            If connection IsNot Nothing Then connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same sequence as ConnectSSL, sent over the raw TCP stream without encryption.
    ''' </summary>
    Function Connect() As Integer

        Dim connection As TcpClient = Nothing
        Try

            Dim salvos As New List(Of Int16)
            connection = New TcpClient()
            Dim line As String
            Dim parts() As String
            Dim length As Int16
            Dim messages As String
            Dim message As String
            Dim endEmail As Boolean

            line = ""
            message = ""
            Dim _auth As Boolean = True

            connection.Connect(POP3Account.Trim, PNU)
            Dim writer As New StreamWriter(connection.GetStream())
            Dim reader As New StreamReader(connection.GetStream())

            'Login API
            writer.WriteLine("USER " & UserName.Trim)
            writer.Flush()
            message = reader.ReadLine()

            writer.WriteLine("PASS " & PassWord.Trim)
            writer.Flush()
            message = reader.ReadLine()

            'Get Count of new Email
            writer.WriteLine("STAT")
            writer.Flush()
            message = reader.ReadLine()

            'Get Count of new Email
            writer.WriteLine("Stat")
            writer.Flush()
            ' As in ConnectSSL, this read returns the first STAT reply. The reply to the second
            ' STAT is consumed by the first RETR read.
            message = reader.ReadLine()

            'Get Count of new Email
            parts = message.Split(" "c)
            length = CInt(parts(1))

            If length > 0 Then

                For index As Int16 = 1 To length

                    writer.WriteLine("RETR " & index)
                    writer.Flush()
                    messages = ""
                    message = ""
                    endEmail = False


                    message = reader.ReadLine()
                    If message.Substring(0, 4) = "-ERR" Then
                        Exit For
                    End If

                    While message <> "."

                        If message Is Nothing Then
                            Exit While
                        End If

                        ' Uses the same +OK filter as ConnectSSL, which absorbs the leftover STAT
                        ' reply and the RETR status line.
                        If message.IndexOf("+OK") = -1 Then
                            endEmail = True
                        End If

                        If endEmail Then
                            messages = messages & message & vbCrLf
                        End If

                        message = reader.ReadLine()
                    End While


                    If messages.Trim <> String.Empty Then
                        If SalvarEmail(messages) Then salvos.Add(index)
                    End If
                Next

                For Each index As Int16 In salvos

                    writer.WriteLine("DELE " & index)
                    writer.Flush()
                    message = reader.ReadLine()
                Next
            End If

            writer.WriteLine("QUIT")
            writer.Flush()
            message = reader.ReadLine()

        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            If connection IsNot Nothing Then connection.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when the file was written. The callers rely on this result to decide which
    ''' message numbers may be deleted from the server.
    ''' </summary>
    Private Function SalvarEmail(Content As String) As Boolean
        Try
            ' hh is the 12-hour clock, so the same clock time in the morning and afternoon gives
            ' the same name. Saves within one second collide in the same way.
            Dim fileName As String = Format(Now, "yyyyMMddThhmmss")
            Dim baseName As String = fileName
            Dim counter As Integer = 1
            ' If the name is taken, _1, then _2 and so on are appended until a free name is found.
            While System.IO.File.Exists(strAppPath & "\mails\" & fileName & ".eml")
                fileName = baseName & "_" & counter
                counter += 1
            End While
            Dim sw As StreamWriter = System.IO.File.CreateText(strAppPath & "\mails\" & fileName & ".eml")
            sw.Write(Content)
            sw.Close()
            sw = Nothing
            Return True
        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' VarrerPasta must run first, because DesanexarEmails only processes the paths it placed in
    ''' lstMails.
    ''' </summary>
    Public Sub SalvarAnexos()
        VarrerPasta()
        DesanexarEmails()
    End Sub

    ''' <summary>
    ''' Any error, such as a missing mails folder, is ignored silently and leaves lstMails
    ''' unchanged.
    ''' </summary>
    Private Sub VarrerPasta()
        Try

            For Each str As String In Directory.GetFiles(strAppPath & "\mails\", "*.eml")
                lstMails.Add(str)
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Uses one CDO.Message object for all files, loading each .eml file into it in turn. An
    ''' exception on one file stops processing of the remaining files for this call and is reported
    ''' through SendError.
    ''' </summary>
    Private Sub DesanexarEmails()
        Try


            Dim mail As Object
            Dim fileName As String
            Dim objStrIn As Object
            Dim sAttachmentName As Object
            Dim savedFl As Boolean
            Dim X As Short

            objStrIn = CreateObject("ADODB.Stream")
            mail = CreateObject("CDO.Message")


            For X = 0 To lstMails.Count - 1


                fileName = lstMails(X)
                savedFl = False

                If System.IO.File.Exists(fileName) Then

                    ' The loaded text becomes the message source when Flush is called, so
                    ' Attachments reflects the current file.
                    objStrIn = mail.GetStream
                    objStrIn.Type = ADODB.StreamTypeEnum.adTypeText
                    objStrIn.LoadFromFile(fileName)
                    objStrIn.Flush()

                    For Each sAttachmentName In mail.Attachments

                        ' A case-sensitive substring test: "a.xml.zip" matches, while "A.XML" does
                        ' not.
                        If sAttachmentName.FileName.ToString.IndexOf(".xml") > -1 Then
                            Dim attachmentFile As String = NomeAnexo(sAttachmentName.FileName.ToString)
                            Dim dateDir As String = CreateDateDir()
                            If attachmentFile <> "" AndAlso dateDir <> "" Then
                                sAttachmentName.SaveToFile(dateDir & attachmentFile)
                                savedFl = True
                            End If
                        End If

                    Next

                    ' Files without a saved attachment stay in the folder and are scanned again on
                    ' every later call.
                    If savedFl = True Then
                        System.IO.File.Delete(fileName)
                    End If

                End If
            Next

        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the final path segment of the attachment name. It returns "" for a name that is
    ''' empty, made only of spaces and dots, or rejected by Path, and the caller then skips that
    ''' attachment.
    ''' </summary>
    Private Function NomeAnexo(name As String) As String
        Try
            Dim baseName As String = Path.GetFileName(name)
            If baseName Is Nothing OrElse baseName.Trim(" "c, "."c) = "" Then
                Return ""
            End If
            Return baseName
        Catch ex As ArgumentException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the month folder path ending in a backslash, creating the folder if needed. It
    ''' returns "" if that fails, so no attachment is saved.
    ''' </summary>
    Private Function CreateDateDir() As String
        Dim FolderDate As String = Format(DateTime.Now, "yyyyMM")

        Try
            Dim strFolder As String = OutPutFolder & "\" & FolderDate

            If Not Directory.Exists(strFolder) Then
                Directory.CreateDirectory(strFolder)     ' Tenta Cria o diretorio 
            End If

            CreateDateDir = strFolder & "\"

        Catch ex As Exception
            CreateDateDir = ""
        End Try

    End Function

#End Region

End Class
