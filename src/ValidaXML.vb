Imports System.Xml
Imports System.Xml.Schema

''' <summary>
''' Validates an XML file against an XSD of the namespace xmlns. Run leaves the outcome in Valido
''' and the problems found in Err.Full.
''' </summary>
Public Class ValidaXML

    Public Shared xmlns As String = ""
    Public Shared Valido As Boolean
    Public Shared Err As New Erros

    Public Class Erros
        Public Full As String = ""
    End Class

    Public Shared Sub Run(ByVal XMLPath As String, ByVal SchemaPath As String)
        Err = New Erros
        Try
            Dim settings As New XmlReaderSettings
            settings.Schemas.Add(xmlns, SchemaPath)
            settings.ValidationType = ValidationType.Schema
            AddHandler settings.ValidationEventHandler, Sub(s, e) Err.Full &= "Linha " & e.Exception.LineNumber & ", coluna " & e.Exception.LinePosition & ": " & e.Message & vbNewLine
            Using reader As XmlReader = XmlReader.Create(XMLPath, settings)
                While reader.Read()
                End While
            End Using
        Catch ex As Exception
            Err.Full &= ex.Message
        End Try
        Valido = (Err.Full = "")
    End Sub

End Class
