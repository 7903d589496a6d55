Imports System
Imports System.Xml

Public Class angXML
    
#Region " P R I V A T E     V A R I A B L E S "

    ''' <summary>
    ''' Working text shared by all instances. It holds the XML being built along with these
    ''' placeholder markers: "{:path:}" for a group body, " {att:path:}" for a start tag's
    ''' attributes, " {attTag:path:}" in tag start tags, and "{:XMLHead:}" for the declaration.
    ''' </summary>
    Private Shared strXMLOut As String
    ''' <summary>
    ''' The first intGroups entries are valid, one for each Add.Group or Add.Node call. LimpaXML
    ''' uses them to strip markers and to drop empty suppressed groups.
    ''' </summary>
    Private Shared lstGroups() As Groups = Nothing
    Private Shared intGroups As Integer = 0
    ''' <summary>
    ''' XPaths passed to Add.Tag, kept so that LimpaXML can strip their attTag markers. Duplicates
    ''' do no harm because each removal is a full Replace.
    ''' </summary>
    Private Shared lstTags As New ArrayList
    Private AngXMLVersion As String = "1.2" 'VER 1.2 Somente TAGs e Attr c/ CDATA
    ''' <summary>
    ''' Holds the text of a Boolean, read back with CBool. It is shared, so any new instance's
    ''' constructor resets it to False for every instance.
    ''' </summary>
    Private Shared blnUseCDATA As String = CStr(False)
#End Region

#Region " P R I V A T E     F U N C T I O N S "

    ''' <summary>
    ''' Strips the markers of every registered group and tag, puts in a declaration built from
    ''' Version and Encoding, then parses the text. The result is written back into strXMLOut, so
    ''' the markers are gone afterwards and later Add calls have nothing to attach to; read XML only
    ''' after the last Add. If parsing fails, the partly cleaned text is returned as it is.
    ''' </summary>
    Private Function LimpaXML() As String
        Try
            Dim xmlDoc As New XmlDocument
            Dim i, j As Integer
            Dim cont As Integer
            Dim strGroup, strTag, strAtt, strXMLFinal As String


            For i = 0 To intGroups - 1
                strGroup = "{:" & lstGroups(i).strXPath & ":}" & vbCrLf
                strAtt = " {att:" & lstGroups(i).strXPath & ":}"

                strXMLOut = strXMLOut.Replace(strGroup, "").Replace(strAtt, "")

            Next

            For i = 0 To lstTags.Count - 1
                strTag = "{attTag:" & lstTags(i) & ":}"
                strXMLOut = strXMLOut.Replace(strTag, "")
            Next


            strXMLFinal = "<?xml  version=" & """" & strVersion_ & """" & " encoding=" & """" & strEncoding_ & """" & " ?>"
            strXMLOut = strXMLOut.Replace("{:XMLHead:}", strXMLFinal)

            '----------CARREGA O GRUPOS DO XML---------------

            With xmlDoc
                .PreserveWhitespace = True
                .LoadXml(strXMLOut)


                '----------VERIFICA OS GRUPOS QUE PODEM SER OMITIDOS--------
                For i = 0 To intGroups - 1
                    ' Suppression matches by element name, so every element with the group's name
                    ' anywhere in the document is checked, not only those under its path.
                    If lstGroups(i).blnSupressIfEmpty Then
                        strTag = lstGroups(i).strName
                        cont = .GetElementsByTagName(strTag).Count
                        If cont > 0 Then
                            ' GetElementsByTagName returns a live list that shrinks with each
                            ' removal; walking from the last index down keeps the lower indices
                            ' valid.
                            For j = cont - 1 To 0 Step -1
                                If .GetElementsByTagName(strTag).Item(j).InnerText.Trim() = String.Empty Then
                                    .GetElementsByTagName(strTag).Item(j).ParentNode.RemoveChild(.GetElementsByTagName(strTag).Item(j))
                                End If
                            Next
                        End If

                    End If
                Next

                strXMLOut = .OuterXml

            End With

            Return strXMLOut

        Catch ex As Exception
            Return strXMLOut
        End Try

    End Function

    Private Shared Sub AddGroups(ByVal strTag As String, ByVal strXPath As String, ByVal SupIfEmpty As Boolean)
        ' ReDim Preserve grows the array to intGroups + 1 slots. After Create, the single empty
        ' slot is the first one filled.
        ReDim Preserve lstGroups(intGroups)
        With lstGroups(intGroups)
            .strName = strTag
            .strXPath = strXPath
            .blnSupressIfEmpty = SupIfEmpty
        End With
        intGroups += 1
    End Sub

    ''' <summary>
    ''' Matches by last segment only, while Add.Group removes markers by exact path. So a group with
    ''' the same name under a different path finds nothing to remove.
    ''' </summary>
    Private Shared Function ExisteGroup(ByVal strTag As String) As Boolean
        Try
            Dim i As Integer
            If intGroups > 0 Then
                For i = 0 To intGroups - 1
                    If lstGroups(i).strName = strTag Then
                        Return True
                    End If
                Next
            End If
            Return False

        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function TrataParser(ByVal strValue As String, Optional ByVal blnCDATA As Boolean = False) As String
        Try
            If blnCDATA Then
                strValue = "<![CDATA[" & strValue & "]]>"
            End If

            Return strValue
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region " P U B L I C     S U B S  &   F U N C T I O N S "

#Region "CLASSE ADD"


#End Region

#End Region

    ''' <summary>
    ''' Turns an existing XML string into template form. For each direct child of the root,
    ''' "&lt;Name " becomes "{:Name: ", "&lt;/Name&gt;" becomes "{:Name:}", and each " attr="
    ''' becomes " {att:attr:}=". The replacements run over the whole text, so deeper elements with
    ''' the same names change too. The group and tag lists are left untouched.
    ''' </summary>
    Public Sub LoadXMLString(ByVal StringXML As String)
        Dim X As Short
        Dim xDoc As New XmlDocument
        Dim TmpAttr, TmpName As String
        With xDoc
            .LoadXml(StringXML)
            Dim i As Short
            For i = 0 To .DocumentElement.ChildNodes.Count - 1
                TmpName = .DocumentElement.ChildNodes(i).Name
                StringXML = Replace(StringXML, "<" & TmpName & " ", "{:" & TmpName & ": ")
                StringXML = Replace(StringXML, "</" & TmpName & ">", "{:" & TmpName & ":}")
                If .DocumentElement.ChildNodes(i).Attributes IsNot Nothing Then
                    For X = 0 To .DocumentElement.ChildNodes(i).Attributes.Count - 1
                        TmpAttr = .DocumentElement.ChildNodes(i).Attributes(X).Name
                        StringXML = Replace(StringXML, " " & TmpAttr & "=", " {att:" & TmpAttr & ":}=")
                    Next
                End If
            Next
        End With

        strXMLOut = StringXML
    End Sub

    Private strVersion_ As String = "1.0"

    Private strEncoding_ As String = "UTF-8"
    Public Property Encoding() As String
        Get
            Return strEncoding_
        End Get
        Set(ByVal Value As String)
            strEncoding_ = Value
        End Set
    End Property
    Public Property Version() As String
        Get
            Return strVersion_
        End Get
        Set(ByVal Value As String)
            strVersion_ = Value
        End Set
    End Property

    Public Property UseCDATA() As Boolean
        Get
            Return CBool(blnUseCDATA)
        End Get
        Set(ByVal value As Boolean)
            blnUseCDATA = CStr(value)
        End Set
    End Property

    Public ReadOnly Property AppVersion() As String
        Get
            Return AngXMLVersion
        End Get
    End Property
    Public ReadOnly Property XMLin() As String
        Get
            Return strXMLOut
        End Get
    End Property
    Public ReadOnly Property XML() As String
        Get
            Return LimpaXML()
        End Get
    End Property

    Public Sub New()
        blnUseCDATA = CStr(False)
    End Sub

    ''' <summary>
    ''' Must run before any Add call: it resets the shared text to the head marker and clears both
    ''' lists, so two documents cannot be built at the same time.
    ''' </summary>
    Public Sub Create()
        strXMLOut = String.Empty
        strXMLOut = "{:XMLHead:}" & vbCrLf

        intGroups = 0
        ReDim lstGroups(0)
        lstTags.Clear()
    End Sub

#Region "EMBEDDED CLASSES"

    ''' <summary>
    ''' Shared builders that splice text into strXMLOut just before the placeholder markers. Items
    ''' under one parent appear in call order, and the marker stays last, ready for the next insert.
    ''' </summary>
    Public Class Add

        ''' <summary>
        ''' Inserts strValue as raw text before the body marker of the group at strXPath itself, not
        ''' its parent. It registers that path so LimpaXML strips the marker; with an empty path
        ''' nothing is inserted.
        ''' </summary>
        Public Shared Sub Node(ByVal strXPath As String, ByVal strValue As String)
            Try
                Dim strTags, strTag, strGroup As String
                strTags = ""
                strGroup = ""

                '----------PEGA A ULTIMO NODE DO XPATH------------
                strTag = LastTag(strXPath)

                '----------CRIA O XML A SER INSERIDO-------------
                strGroup = strXPath

                If strGroup.Trim() <> String.Empty Then
                    strXMLOut = strXMLOut.Replace("{:" & strGroup & ":}", strValue & vbCrLf & "{:" & strGroup & ":}")
                Else
                    strXMLOut &= strTags
                End If

                AddGroups(strTag, strXPath, False)

            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Shared Sub Group(ByVal strXPath As String, Optional ByVal SuperessIfEmpty As Boolean = False)
            Try
                Dim strTags, strTag, strGroup As String
                strTags = ""
                strGroup = ""

                '----------PEGA A ULTIMO NODE DO XPATH------------
                strTag = LastTag(strXPath)
                ' The parent is everything before the last "/". With no slash, LastIndexOf gives
                ' -1, Math.Max raises it to 0 and the parent is empty, so the group is appended at
                ' the end as a root.
                strGroup = strXPath.Substring(0, Math.Max(strXPath.LastIndexOf("/"), 0))
                ' The indent is one tab per "/" in the parent path; for "a/b/c", the parent "a/b"
                ' gives one tab.
                strTags = StrDup(TabSpaces(strGroup), vbTab) & "<" & strTag & " {att:" & strXPath & ":}>" & vbCrLf & "{:" & strXPath & ":}" & vbCrLf & StrDup(TabSpaces(strGroup), vbTab) & "</" & strTag & ">"


                '----------INSERE O XML NO GLOBAL----------------
                If ExisteGroup(strTag) Then
                    strXMLOut = strXMLOut.Replace("{:" & strXPath & ":}" & vbCrLf, "")
                    strXMLOut = strXMLOut.Replace(" {att:" & strXPath & ":}", "")

                End If

                If strGroup.Trim() <> String.Empty Then
                    strXMLOut = strXMLOut.Replace("{:" & strGroup & ":}", strTags & vbCrLf & "{:" & strGroup & ":}")
                Else
                    strXMLOut &= strTags
                End If

                AddGroups(strTag, strXPath, SuperessIfEmpty)

            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Shared Sub Tag(ByVal strXPath As String, ByVal strValue As String, Optional ByVal blnSupressIfEmpty As Boolean = False)
            Try
                Dim strTags, strTag, strGroup As String
                strTags = ""
                strGroup = ""

                '----------PEGA A ULTIMO NODE DO XPATH------------
                strTag = LastTag(strXPath)
                strGroup = strXPath.Substring(0, Math.Max(strXPath.LastIndexOf("/"), 0))

                '----------CRIA O XML A SER INSERIDO-------------
                strValue = TrataParser(strValue, CBool(blnUseCDATA))

                ' With UseCDATA on, an empty value has already become "<![CDATA[]]>". It is not
                ' empty here, so neither suppression nor the self-closing form applies.
                If strValue.Trim() = String.Empty Then
                    '----------SE FOR VAZIO E SUPRIME O NODE-------------
                    If blnSupressIfEmpty Then
                        strTags = ""
                    Else
                        strTags = StrDup(TabSpaces(strGroup), vbTab) & "<" & strTag & "/>" & vbCrLf
                    End If
                Else
                    '----------SE NÃO É VAZIO--------------
                    strXMLOut = Replace(strXMLOut, " {attTag:" & strXPath & ":}", "")
                    strTags = StrDup(TabSpaces(strGroup), vbTab) & "<" & strTag & " {attTag:" & strXPath & ":}" & ">" & strValue & "</" & strTag & ">" & vbCrLf
                End If


                '----------INSERE O XML NO GLOBAL----------------
                If strGroup.Trim() <> String.Empty Then
                    strXMLOut = strXMLOut.Replace("{:" & strGroup & ":}", strTags & "{:" & strGroup & ":}")
                Else
                    strXMLOut &= strTags
                End If

                lstTags.Add(strXPath)

            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Shared Sub Att(ByVal strXPath As String, ByVal strValue As String)
            Try
                Dim strTags, strTag, strGroup As String
                strTags = ""
                strGroup = ""

                '----------PEGA A ULTIMO NODE DO XPATH-------------
                strTag = LastTag(strXPath)
                strGroup = strXPath.Substring(0, Math.Max(strXPath.LastIndexOf("/"), 0))


                strValue = TrataParser(strValue, False)
                strTags = " " & strTag.Replace("@", "") & "=" & """" & strValue & """"


                '----------INSERE O XML NO GLOBAL---------------
                If strGroup.Trim() <> String.Empty Then
                    strXMLOut = strXMLOut.Replace(" {att:" & strGroup & ":}", strTags & " {att:" & strGroup & ":}")
                Else
                    strXMLOut &= strTags
                End If

            Catch ex As Exception
                Throw
            End Try
        End Sub


#Region " P R I V A T E     F U N C T I O N S "

        Private Shared Function LastTag(ByVal strXPath As String) As String
            Try
                Dim strAr As Array
                Dim intLen As Integer
                strAr = Split(strXPath, "/")
                intLen = strAr.GetLength(0)
                intLen -= 1
                Return strAr(intLen).ToString()
            Catch ex As Exception
                Return "{notFound}"
            End Try
        End Function

        ''' <summary>
        ''' Counts the "/" characters, because Split gives one more piece than there are separators.
        ''' "" gives one piece, so the result is 0.
        ''' </summary>
        Private Shared Function TabSpaces(ByVal strXPath As String) As Integer
            Try
                Dim strAr As Array
                Dim intLen As Integer
                strAr = Split(strXPath, "/")
                intLen = strAr.GetLength(0)
                intLen -= 1
                Return intLen
            Catch ex As Exception
                Return CInt("{notFound}")
            End Try
        End Function

#End Region

    End Class

#End Region

#Region "Aux Structures"

    ''' <summary>
    ''' One registered group: its last path segment (matched by ExisteGroup and by suppression), its
    ''' full path (used to strip markers) and whether empty copies are removed.
    ''' </summary>
    Private Structure Groups
        Dim strName As String
        Dim strXPath As String
        Dim blnSupressIfEmpty As Boolean
    End Structure

#End Region

End Class
