''' <summary>
''' Visualiza um XML
''' </summary>
Public Class frmXMLViewer

    ''' <summary>
    ''' Shared rather than per-instance, so values set through the properties on one form instance
    ''' are read by the new instance that Open creates; set FilePath, FindString and FileReadOnly
    ''' before calling Open.
    ''' </summary>
    Private Shared strFilePath_ As String
    Private Shared strFindString_ As String
    Private Shared blnFileReadOnly_ As Boolean

    Public WriteOnly Property FilePath() As String
        Set(ByVal value As String)
            strFilePath_ = value
        End Set
    End Property

    Public WriteOnly Property FindString() As String
        Set(ByVal value As String)
            strFindString_ = value
        End Set
    End Property

    Public WriteOnly Property FileReadOnly() As Boolean
        Set(ByVal value As Boolean)
            blnFileReadOnly_ = value
        End Set
    End Property

    ''' <summary>
    ''' Shows a message box and returns if the file is missing; otherwise builds a fresh viewer as
    ''' an MDI child whose Load handler picks up the shared path, search text and read-only flag.
    ''' </summary>
    Public Sub Open()
        If Not System.IO.File.Exists(strFilePath_) Then
            MsgBox("Arquivo não encontrado! [" & strFilePath_ & "]", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        With (New frmXMLViewer)
            .MdiParent = MDIMain
            .Icon = MDIMain.Icon
            .BringToFront()
            .Name = Me.Name
            .Text = strFilePath_
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Order matters: the editor is configured before text arrives, and the search runs last so it
    ''' works on the loaded text.
    ''' </summary>
    Private Sub frmXMLViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call ScintillaConfig()
        Call ReadXMLFile()
        Call SctinllaFindString()
    End Sub

    ''' <summary>
    ''' Marks and highlights every match that begins at the start of a word, because of the
    ''' WordStart flag; nothing happens when no search text was set.
    ''' </summary>
    Private Sub SctinllaFindString()
        If Not IsEmpty(strFindString_) Then
            With txtXML
                Dim Results = .FindReplace.FindAll(strFindString_, ScintillaNet.SearchFlags.WordStart)
                .FindReplace.MarkAll(Results)
                .FindReplace.HighlightAll(Results)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Reads the file, re-indents it through an in-memory writer and loads the result into the
    ''' editor; any failure goes to SendError and leaves the editor as it was.
    ''' </summary>
    Private Sub ReadXMLFile()
        Try
            Dim memory_stream As New System.IO.MemoryStream()

            Dim xml_text_writer As New System.Xml.XmlTextWriter(memory_stream, Nothing)

            ' Load the XmlDocument with the XML.
            Dim xml_document As New System.Xml.XmlDocument()
            ' With no resolver, external resources such as referenced DTDs are not fetched while
            ' loading.
            xml_document.XmlResolver = Nothing
            xml_document.Load(strFilePath_)

            ' Format the XML and put it in memory_stream.
            xml_text_writer.Formatting = System.Xml.Formatting.Indented
            xml_document.WriteContentTo(xml_text_writer)
            ' Flushing pushes buffered output into memory_stream; without it the reader could see
            ' incomplete text.
            xml_text_writer.Flush()

            ' Rewind the memory stream and read the formatted XML.
            memory_stream.Seek(0, System.IO.SeekOrigin.Begin)
            ' The stream was rewound first, so ReadToEnd starts at offset 0 rather than at the
            ' end, where it would return an empty string.
            Dim stream_reader As New System.IO.StreamReader(memory_stream)

            ' update the interface
            With txtXML
                .Text = stream_reader.ReadToEnd
                .Update()

                ' The read-only flag is applied after the text has been loaded.
                .IsReadOnly = blnFileReadOnly_
            End With
        Catch err As Exception
            Call SendError(err.Message, err.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub ScintillaConfig()
        With txtXML
            ' The named configuration file supplies the xml language settings selected on the next
            ' line.
            .ConfigurationManager.CustomLocation = "ScintillaNET.xml"
            .ConfigurationManager.Language = "xml"

            .Margins.Margin0.Width = 30
            .Margins.Margin1.IsClickable = True
            .Margins.Margin1.Width = 16
            .Margins.Margin2.Width = 20

            .Styles.BraceLight.ForeColor = Color.Red
            .Styles.BraceLight.BackColor = Color.Black

            .Caret.CurrentLineBackgroundAlpha = 25
            .Caret.CurrentLineBackgroundColor = Color.Yellow
            .Caret.HighlightCurrentLine = True

            .Indentation.IndentWidth = 4
            .Indentation.ShowGuides = True
            .Indentation.SmartIndentType = ScintillaNet.SmartIndent.CPP
            .Indentation.UseTabs = False

            .IsBraceMatching = True

            .Update()
        End With
    End Sub

    ''' <summary>
    ''' Re-indents whatever XML is currently in the editor; if the text does not parse, the error is
    ''' shown in a message box and the text is left unchanged.
    ''' </summary>
    Private Sub XMLIdentacao()

        Try
            Dim memory_stream As New System.IO.MemoryStream()
            Dim xml_text_writer As New System.Xml.XmlTextWriter(memory_stream, Nothing)
            Dim xml_document As New System.Xml.XmlDocument()

            xml_document.XmlResolver = Nothing
            xml_document.LoadXml(txtXML.Text)
            xml_text_writer.Formatting = System.Xml.Formatting.Indented

            xml_document.WriteContentTo(xml_text_writer)
            xml_text_writer.Flush()

            ' Rewind the memory stream and read the formatted XML.
            memory_stream.Seek(0, System.IO.SeekOrigin.Begin)

            Dim stream_reader As New System.IO.StreamReader(memory_stream)
            txtXML.Text = stream_reader.ReadToEnd
            txtXML.Update()
        Catch err As Exception
            MsgBox(err.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
End Class
