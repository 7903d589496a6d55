Imports Microsoft.VisualBasic
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Xml

''' <summary>
''' Nested utility classes with no shared state between them: text file read and write, Base64
''' conversion of images, files and strings, a grid cell that spans several columns, a clipboard
''' snapshot of form controls as XML, a one-row field buffer over ADODB that writes changes back as
''' INSERT or UPDATE, enveloped XML signing with a certificate, and a hash stored as an attribute on
''' an XML element.
''' </summary>
Public Class clsFerramentas

    ''' <summary>
    ''' Instance helpers with no fields; a new instance is needed only to reach the methods.
    ''' </summary>
    Public Class File
        Public Sub New()

        End Sub

        ''' <summary>
        ''' StreamWriter opened on a path creates the file or overwrites an existing one, and writes
        ''' with its default encoding. The ByRef parameters are only read, never reassigned.
        ''' </summary>
        Public Sub FileSave(ByRef FilePath As String, ByRef Value As String)
            Dim sw As New System.IO.StreamWriter(FilePath)
            sw.Write(Value)
            sw.Flush()
            sw.Close()
        End Sub

        ''' <summary>
        ''' Reads with Encoding.Default. This StreamReader overload also detects a byte order mark,
        ''' so a file that starts with one is decoded by that mark instead.
        ''' </summary>
        Public Function FileRead(ByRef FilePath As String) As String
            Dim sr As New System.IO.StreamReader(FilePath, System.Text.Encoding.Default)
            Dim myVar As String = sr.ReadToEnd()
            sr.Close()
            Return myVar
        End Function

        ''' <summary>
        ''' Splits on backslash only, so a path that uses forward slashes comes back whole. Example:
        ''' "C:\dados\nota.fiscal.xml" gives "nota.fiscal.xml", or "nota" when blnExtension is
        ''' False. An empty path gives "".
        ''' </summary>
        Public Function FileName(ByRef FilePath As String, Optional ByRef blnExtension As Boolean = True) As String
            Dim strTemp As String = ""
            Dim ArrTemp() As String = FilePath.Split("\"c)
            ' Split returns at least one element for any non-null string, so a path with no
            ' backslash returns the whole string.
            If ArrTemp.Length > 0 Then
                strTemp = ArrTemp(ArrTemp.Length - 1)
                If Not blnExtension Then
                    ' InStr is 1-based and finds the first dot, so everything from the first dot
                    ' onward is dropped, not just the last extension.
                    If InStr(strTemp, ".") > 0 Then
                        strTemp = Left(strTemp, InStr(strTemp, ".") - 1)
                    End If
                End If
            End If
            Return strTemp
        End Function

    End Class

    ''' <summary>
    ''' Base64 conversions, split into image helpers and file or string helpers.
    ''' </summary>
    Public Class Base64Code

        Public Class Imagens

            ''' <summary>
            ''' The bytes depend on the chosen format: the same image gives different strings for
            ''' Png and Jpeg, and Base64ToImage can read any of them back.
            ''' </summary>
            Public Shared Function ImageToBase64(image As Image, format As ImageFormat) As String
                Dim ms As New MemoryStream()
                'Salva a imagem no MemoryStream pelo formato especificado
                image.Save(ms, format)

                ' Pega o array de bytes da imagens
                Dim imageBytes As Byte() = ms.ToArray()

                ' Converte o array de bytes em string Base64
                Dim base64String As String = Convert.ToBase64String(imageBytes)
                Return base64String
            End Function

            ''' <summary>
            ''' Invalid Base64 raises FormatException from Convert.FromBase64String, and unreadable
            ''' image bytes raise from Image.FromStream; neither is caught here.
            ''' </summary>
            Public Shared Function Base64ToImage(base64String As String) As Image
                ' Converte a string base64 para um array de bytes.
                Dim imageBytes As Byte() = Convert.FromBase64String(base64String)

                ' Converte o array de bytes para uma imagems
                Dim ms As New MemoryStream(imageBytes, 0, imageBytes.Length)
                ' Converte o array de bytes para uma imagem
                ms.Write(imageBytes, 0, imageBytes.Length)

                ' Extrai da stream e constroim o Image
                Dim img As Image = Image.FromStream(ms, True)
                Return img
            End Function

        End Class

        ''' <summary>
        ''' Base64 helpers that work on raw files and on decoded text.
        ''' </summary>
        Public Class Strings

            ''' <summary>
            ''' Reads the text of a file, takes its ASCII bytes, encodes them to Base64 and decodes
            ''' them back, then writes the text as one line to temp\prod_temp2.jpg under the
            ''' application directory. ASCII encoding turns each non-ASCII character into "?".
            ''' StreamWriter throws if the temp folder does not exist.
            ''' </summary>
            Public Shared Sub Teste()
                Dim Bytes(), Convertido() As Byte

                Dim F As StreamReader = New StreamReader("FilePath")

                Dim Sfonte As String = F.ReadToEnd
                Bytes = System.Text.Encoding.ASCII.GetBytes(Sfonte)
                Dim BytesConv As String = Convert.ToBase64String(Bytes)
                Convertido = Convert.FromBase64String(BytesConv)
                Dim StringConv As String = System.Text.Encoding.ASCII.GetString(Convertido)


                Dim FJpg As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath & "\temp\prod_temp2.jpg")
                FJpg.WriteLine(StringConv)

                FJpg.Close()

            End Sub

            ''' <summary>
            ''' Encodes the raw bytes of the file, so any file type works. A missing file, a read
            ''' error and an empty file all give "", so an empty result does not tell the caller
            ''' which case occurred.
            ''' </summary>
            Public Shared Function FileToBase64(FilePath As String) As String
                Try
                    If IO.File.Exists(FilePath) Then
                        Dim bytes As Byte() = IO.File.ReadAllBytes(FilePath)
                        Dim imageBase64 As String = Convert.ToBase64String(bytes)
                        Return imageBase64
                    Else
                        Return ""
                    End If
                Catch ex As Exception
                    Return ""
                End Try
            End Function

            ''' <summary>
            ''' Decodes the bytes with Encoding.Default. A blank or whitespace-only input returns
            ''' "".
            ''' </summary>
            Public Shared Function Base64ToString(Base64 As String) As String
                Try
                    If Base64.Trim = String.Empty Then
                        Return ""
                    Else
                        Dim Convertido() As Byte = Convert.FromBase64String(Base64)
                        Dim Result As String = System.Text.Encoding.Default.GetString(Convertido)
                        Return Result
                    End If
                Catch ex As Exception
                    ' On any failure, including invalid Base64 or a Nothing argument, the
                    ' exception message is returned in place of decoded text.
                    Return "" & ex.Message
                End Try
            End Function

            ''' <summary>
            ''' Decodes Base64 and writes the bytes to FilePath, creating the file or overwriting an
            ''' existing one.
            ''' </summary>
            Public Shared Sub Base64ToFile(Base64 As String, FilePath As String)
                Try
                    If Base64.Trim = String.Empty Then
                        Throw New Exception("String do tipo Base64 retornou uma string vazia para o arquivo.")
                    Else
                        Dim Convertido() As Byte = Convert.FromBase64String(Base64)
                        IO.File.WriteAllBytes(FilePath, Convertido)
                    End If
                Catch ex As Exception
                    ' Each failure, including the blank-input check above, reaches the caller as a
                    ' plain Exception carrying only the original message.
                    Throw New Exception(ex.Message)
                End Try
            End Sub

        End Class

    End Class


    ''' <summary>
    ''' DataGridView text cell that draws one centred caption across the columns LeftColumn to
    ''' RightColumn of its row. Each cell in the span must be an HMergedCell with the same two
    ''' indexes. Each one draws the same rectangle shifted to its own position, so the pieces line
    ''' up into a single label.
    ''' </summary>
    Public Class HMergedCell
        Inherits DataGridViewTextBoxCell

        ''' <summary>
        ''' Inclusive column indexes of the span; both default to 0, a span of only the first
        ''' column.
        ''' </summary>
        Private m_nLeftColumn As Integer = 0
        Private m_nRightColumn As Integer = 0

        Public Property LeftColumn() As Integer

            Get
                Return m_nLeftColumn
            End Get


            Set(ByVal nValue As Integer)
                m_nLeftColumn = nValue
            End Set

        End Property

        Public Property RightColumn() As Integer

            Get
                Return m_nRightColumn
            End Get


            Set(ByVal nValue As Integer)
                m_nRightColumn = nValue
            End Set

        End Property

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            Try
                Dim nIndex = Me.ColumnIndex - m_nLeftColumn

                Dim rightColumnWidth = 0
                Dim leftColumnWidth = 0

                ' The fill covers the cell's own bounds, and only a bottom line is drawn. The
                ' vertical borders between the cells inside the span therefore disappear.
                graphics.FillRectangle(SystemBrushes.Control, cellBounds)
                graphics.DrawLine(SystemPens.ControlDark, cellBounds.Left, cellBounds.Bottom - 1, cellBounds.Right, cellBounds.Bottom - 1)

                ' The right border is drawn only by the last cell of the span, closing the merged
                ' block.
                If Me.ColumnIndex = m_nRightColumn Then
                    graphics.DrawLine(SystemPens.ControlDark, cellBounds.Right - 1, cellBounds.Top, cellBounds.Right - 1, cellBounds.Bottom)
                End If

                Dim rectF As RectangleF = RectangleF.Empty
                Dim strFormat As StringFormat = New StringFormat()
                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                strFormat.Trimming = StringTrimming.EllipsisCharacter

                ' Despite its name, rightColumnWidth is the total width of the span. Example:
                ' columns 2..4 with widths 80, 100 and 60 give 240.
                For index = m_nLeftColumn To m_nRightColumn
                    rightColumnWidth += Me.OwningRow.Cells(index).Size.Width
                Next index

                ' Width of the span's cells to the left of this one. For column 4 in the example
                ' that is 80 + 100 = 180; for column 2 the loop does not run and it is 0.
                For index = m_nLeftColumn To Me.ColumnIndex - 1
                    leftColumnWidth += Me.OwningRow.Cells(index).Size.Width
                Next index

                ' The caption comes from the leftmost cell's Value. If that Value is Nothing,
                ' ToString throws; the Catch logs it and the cell keeps its fill with no text.
                Dim cellString = Me.OwningRow.Cells(m_nLeftColumn).Value.ToString()
                ' Starting at this cell's left edge minus leftColumnWidth puts every cell's
                ' rectangle at the span's left edge. Column 4 in the example draws a 240-wide box
                ' starting 180 px to its left.
                rectF = New RectangleF(cellBounds.Left - leftColumnWidth, cellBounds.Top, rightColumnWidth, cellBounds.Height)
                Using fnt As New Font("Arial", 10, FontStyle.Regular)
                    graphics.DrawString(cellString, fnt, Brushes.Black, rectF, strFormat)
                End Using
                strFormat.Dispose()

            Catch ex As Exception
                ' Paint errors go to the trace listeners and are not rethrown, so the grid keeps
                ' painting the other cells.
                Trace.WriteLine(ex.ToString())
            End Try
        End Sub
    End Class


    ''' <summary>
    ''' XML helpers for form controls.
    ''' </summary>
    Public Class XML

        ''' <summary>
        ''' Saves the values of a form's controls to the clipboard as XML and restores them from it.
        ''' State lives in shared fields, so FormName, and EnabledState for a restore, must be set
        ''' before calling ToMemory or FromMemory. The settings are shared by every caller in the
        ''' process.
        ''' </summary>
        Public Class Export
            ''' <summary>
            ''' myXMLOut builds the document for ToMemory and myXMLIn parses the clipboard text in
            ''' FromMemory; both instances are shared and reused across calls.
            ''' </summary>
            Private Shared myXMLOut As New angXML
            Private Shared myXMLIn As New XmlDocument
            ''' <summary>
            ''' Root control whose descendants are walked on export and searched on import.
            ''' </summary>
            Private Shared FormName_ As Control
            Private Shared FileName_ As String
            ''' <summary>
            ''' When True, FromMemory also restores each control's Enabled flag; when False, only
            ''' values are restored.
            ''' </summary>
            Private Shared EnabledState_ As Boolean

            Public Shared WriteOnly Property FormName() As Control
                Set(ByVal value As Control)
                    FormName_ = value
                End Set
            End Property

            Public Shared WriteOnly Property FileName() As String
                Set(ByVal value As String)
                    FileName_ = value
                End Set
            End Property

            Public Shared WriteOnly Property EnabledState() As Boolean
                Set(ByVal value As Boolean)
                    EnabledState_ = value
                End Set
            End Property

            ''' <summary>
            ''' Root path of the document; GetControls adds each control under this path plus
            ''' "/object", which is the path FromMemory queries.
            ''' </summary>
            Private Shared strRootXML As String = "/Controles"
            ''' <summary>
            ''' Builds an ISO-8859-1 document with CDATA values and adds the root group. It then
            ''' walks FormName_ to add one object per supported control and replaces the clipboard
            ''' contents with the resulting XML text. The clipboard calls need an STA thread.
            ''' </summary>
            Public Shared Sub ToMemory()
                Try
                    Dim strXML As String = ""
                    With myXMLOut
                        .Create()
                        .Encoding = "ISO-8859-1"
                        .Version = "1.0"
                        .UseCDATA = True

                        angXML.Add.Group(strRootXML, False)
                        GetControls(FormName_)

                        strXML = .XML

                    End With

                    Clipboard.Clear()
                    ' Clipboard.SetText throws for an empty string; that error goes to SendError
                    ' like any other.
                    Clipboard.SetText(strXML, TextDataFormat.Text)

                Catch ex As Exception
                    SendError(ex.Message, ex.StackTrace, False, "", "", "")
                End Try
            End Sub

            ''' <summary>
            ''' Parses the clipboard text and applies each saved object to the control with the same
            ''' name under FormName_. Invalid XML or a missing FormName_ is reported through
            ''' SendError, and nothing further is applied.
            ''' </summary>
            Public Shared Sub FromMemory()
                Try
                    Dim strXML As String = Clipboard.GetText(TextDataFormat.Text)
                    With myXMLIn
                        .LoadXml(strXML)
                        ' The name, enabled flag and value are taken from three separate node
                        ' lists by the same position z. Every object therefore needs all three, or
                        ' the entries pair up with the wrong controls. The XPath queries are
                        ' evaluated again on each pass.
                        For z As Int16 = 0 To .SelectNodes("/Controles/object").Count - 1
                            Dim strName As String = .SelectNodes("/Controles/object/@nome").Item(z).InnerText
                            ' Only the exact text "True" maps to True, which matches what
                            ' Boolean.ToString writes on export.
                            Dim blnEnabled As Boolean = IIf(.SelectNodes("/Controles/object/@enabled").Item(z).InnerText = "True", True, False)
                            Dim strValue As String = .SelectNodes("/Controles/object/valor").Item(z).InnerText

                            ' Each call searches the whole control tree again for this one name.
                            SetControl(FormName_, strName, blnEnabled, strValue)

                        Next

                    End With


                Catch ex As Exception
                    ' An error stops the loop; controls already set keep their new values.
                    SendError(ex.Message, ex.StackTrace, False, "", "", "")
                End Try
            End Sub

            ''' <summary>
            ''' Writes one object per supported control: its type, name and Enabled flag, plus a
            ''' value. Branches are tested in order, so a control matched by an earlier type never
            ''' reaches a later branch. Recursion happens only for containers that match none of
            ''' them. Rich text boxes and grid views are matched and then skipped, and their
            ''' children are not walked.
            ''' </summary>
            Private Shared Sub GetControls(ByVal controlP As Control)
                Dim strName As String = ""
                Try
                    For Each ctrl As Control In controlP.Controls
                        Dim strMainNode As String = strRootXML + "/object"
                        With myXMLOut

                            strName = ctrl.Name
                            If TypeOf ctrl Is Label Then
                                ' A label is exported only when its name matches the pattern
                                ' "lbl*"; other labels are skipped.
                                If strName Like "lbl*" Then
                                    angXML.Add.Group(strMainNode, False)
                                    angXML.Add.Att(strMainNode + "/tipo", "label")
                                    angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                    angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                    angXML.Add.Tag(strMainNode + "/valor", ctrl.Text, False)
                                End If
                            ElseIf TypeOf ctrl Is RichTextBox Then
                            ElseIf TypeOf ctrl Is MivirexTextBox Then
                                angXML.Add.Group(strMainNode, False)
                                angXML.Add.Att(strMainNode + "/tipo", "MivirexTextBox")
                                angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                angXML.Add.Tag(strMainNode + "/valor", ctrl.Text, False)
                            ElseIf TypeOf ctrl Is MivirexMaskedTextBox Then
                                angXML.Add.Group(strMainNode, False)
                                angXML.Add.Att(strMainNode + "/tipo", "MivirexMaskedTextBox")
                                angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                angXML.Add.Tag(strMainNode + "/valor", ctrl.Text, False)
                            ElseIf TypeOf ctrl Is MivirexComboBox Then
                                angXML.Add.Group(strMainNode, False)
                                angXML.Add.Att(strMainNode + "/tipo", "TextBox")
                                angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                ' Combo boxes are stored by SelectedIndex as text, for example "3"
                                ' or "-1" for no selection. They are tagged "TextBox", and
                                ' SetControl reads them back through the Buscar property.
                                angXML.Add.Tag(strMainNode + "/valor", CType(ctrl, MivirexComboBox).SelectedIndex.ToString, False)
                            ElseIf TypeOf ctrl Is CheckBox Then
                                angXML.Add.Group(strMainNode, False)
                                angXML.Add.Att(strMainNode + "/tipo", "CheckBox")
                                angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                ' The value is the CheckState name: "Checked", "Unchecked" or
                                ' "Indeterminate".
                                angXML.Add.Tag(strMainNode + "/valor", CType(ctrl, CheckBox).CheckState.ToString, False)
                            ElseIf TypeOf ctrl Is MivirexGridView Then
                            ElseIf TypeOf ctrl Is TextBox Then
                                angXML.Add.Group(strMainNode, False)
                                angXML.Add.Att(strMainNode + "/tipo", "TextBox")
                                angXML.Add.Att(strMainNode + "/nome", ctrl.Name)
                                angXML.Add.Att(strMainNode + "/enabled", ctrl.Enabled.ToString)
                                angXML.Add.Tag(strMainNode + "/valor", ctrl.Text, False)
                            ElseIf ctrl.Controls.Count > 0 Then
                                GetControls(ctrl)
                            End If
                        End With
                    Next

                Catch ex As Exception
                    ' An exception ends the loop at this level, so later siblings at this level
                    ' are not exported.
                    SendError(ex.Message, ex.StackTrace, False, "", "", "")
                End Try
            End Sub
            ''' <summary>
            ''' Walks the whole tree under controlP and applies the value to each control whose Name
            ''' equals Name. It does not stop at the first match, and it also descends into the
            ''' children of a matched control.
            ''' </summary>
            Private Shared Sub SetControl(ByVal controlP As Control, ByVal Name As String, ByVal Enabled As Boolean, ByVal Value As String)
                Try
                    For Each ctrl As Control In controlP.Controls
                        If ctrl.Name = Name Then
                            If TypeOf ctrl Is Label Then
                                ctrl.Text = Value
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            ElseIf TypeOf ctrl Is RichTextBox Then
                                ' A rich text box is cleared rather than given the saved value.
                                CType(ctrl, RichTextBox).Text = String.Empty
                            ElseIf TypeOf ctrl Is MivirexTextBox Then
                                ctrl.Text = Value
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            ElseIf TypeOf ctrl Is MivirexMaskedTextBox Then
                                ctrl.Text = Value
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            ElseIf TypeOf ctrl Is MivirexComboBox Then
                                ' The saved SelectedIndex text is handed to the combo box's Buscar
                                ' property.
                                CType(ctrl, MivirexComboBox).Buscar = Value
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            ElseIf TypeOf ctrl Is CheckBox Then
                                ' Only "Checked" restores a checked state; "Indeterminate" and any
                                ' other text become Unchecked.
                                CType(ctrl, CheckBox).CheckState = IIf(Value = CheckState.Checked.ToString, CheckState.Checked, CheckState.Unchecked)
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            ElseIf TypeOf ctrl Is MivirexGridView Then
                            ElseIf TypeOf ctrl Is TextBox Then
                                ctrl.Text = Value
                                If EnabledState_ Then
                                    ctrl.Enabled = Enabled
                                End If
                            End If
                        End If

                        If ctrl.Controls.Count > 0 Then
                            SetControl(ctrl, Name, Enabled, Value)
                        End If

                    Next

                Catch ex As Exception
                    SendError(ex.Message, ex.StackTrace, False, "", "", "")
                End Try
            End Sub

        End Class

    End Class


    ''' <summary>
    ''' Holds one row of a query as field entries in arrFields, reads and writes them by name
    ''' through the default property, and writes them back with a generated INSERT or UPDATE. The
    ''' expected order is Open, then set fields (with AddNew and/or Clone as needed), then Update,
    ''' then Close before the next Open.
    ''' </summary>
    Public Class RecordSet

        Private myConnection As ADODB.Connection
        ''' <summary>
        ''' Set by AddNew so that Update builds an INSERT; cleared only by Close.
        ''' </summary>
        Private blnInsert As Boolean
        ''' <summary>
        ''' Set by Clone; Update refuses to run an UPDATE while it is set, but still allows an
        ''' INSERT.
        ''' </summary>
        Private blnCloned As Boolean
        Private intFields As Int16
        ''' <summary>
        ''' Each entry is an Object array {0 name, 1 value, 2 ADO DataTypeEnum, 3 changed flag, 4
        ''' primary-key flag}. Only entries with the changed flag set go into generated SQL.
        ''' </summary>
        Private arrFields As New ArrayList

        ''' <summary>
        ''' Query as opened, after the double-space collapse in Open; GetTableName and GetWhereUsed
        ''' parse this text.
        ''' </summary>
        Public QueryString As String
        Public TableName As String
        Public WhereUsed As String
        ''' <summary>
        ''' The last INSERT or UPDATE text built by Update; it is set before execution, so after a
        ''' failure it holds the failing statement.
        ''' </summary>
        Public CommandExecuted As String
        Public EOF As Boolean
        Public BOF As Boolean

        ''' <summary>
        ''' Lets callers write rs("campo") to read or assign. Both directions throw through
        ''' VerificaExistencia when the name is not among the opened columns.
        ''' </summary>
        Default Property Field(ByVal FieldName As String) As Object
            Get
                Field = GetFieldValue(FieldName)
            End Get
            Set(ByVal Value As Object)
                SetFieldValue(FieldName, Value)
            End Set
        End Property
        ''' <summary>
        ''' Converts the value to the .NET type of the column's ADO type family, stores it, and sets
        ''' the changed flag so it goes into the next INSERT or UPDATE. Example: "42" for an
        ''' adInteger column is stored as 42, while "abc" throws InvalidCastException. DBNull is
        ''' stored unchanged and later written as null. Nothing is not DBNull, so it goes through
        ''' the conversion: an integer column receives 0.
        ''' </summary>
        Private Sub SetFieldValue(ByVal FieldName As String, ByVal Value As Object)
            VerificaExistencia(FieldName)
            Dim i As Int16
            Dim StValue As Object = String.Empty
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(0) = FieldName Then
                    If Value IsNot DBNull.Value Then
                        If (arrFields(i)(2) = ADODB.DataTypeEnum.adBigInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adInteger) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adSmallInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adTinyInt) Then
                            StValue = CType(Value, Int32)
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adCurrency Then
                            StValue = CType(Value, Decimal)
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adDecimal) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adNumeric) Then
                            StValue = CType(Value, Decimal)
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDouble Then
                            StValue = CType(Value, Double)
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBTime) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBTimeStamp) Then
                            StValue = CType(Value, Date)
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adWChar) Then
                            StValue = CType(Value, String)
                        Else
                            StValue = Value
                        End If
                    Else
                        StValue = Value
                    End If

                    arrFields(i)(1) = StValue
                    arrFields(i)(3) = True
                    ' Only the first entry with this name is updated. With duplicate column names,
                    ' for example two columns both called id, the setter changes the earlier one.
                    Exit For
                End If
            Next
        End Sub
        ''' <summary>
        ''' Returns DBNull for a field whose query returned no row. The loop has no exit, so with
        ''' duplicate names it returns the last matching entry, not the one SetFieldValue changes.
        ''' </summary>
        Private Function GetFieldValue(ByVal FieldName As String) As Object
            VerificaExistencia(FieldName)
            Dim i As Int16
            Dim intValue As Object = DBNull.Value
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(0) = FieldName Then
                    intValue = arrFields(i)(1)
                End If
            Next
            Return (intValue)
        End Function

        ''' <summary>
        ''' Throws with the message "Campo [table.field] não existe na tabela." when no entry has
        ''' this name. It guards both accessors.
        ''' </summary>
        Private Sub VerificaExistencia(ByVal FieldName As String)

            Dim i As Int16
            Dim intValue As Object = DBNull.Value
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(0) = FieldName Then
                    Exit Sub
                End If
            Next

            Throw New Exception("Campo [" + Me.TableName + "." + FieldName + "] não existe na tabela.")

        End Sub
        ''' <summary>
        ''' Runs the query and records EOF and BOF, the table name and the WHERE text. For each
        ''' column it adds an entry with its name, type and first-row value, or DBNull when no row
        ''' came back, then closes the ADO recordset. No further rows are read. The defaults 0 and 1
        ''' are adOpenForwardOnly and adLockReadOnly. arrFields is not cleared here, so a second
        ''' Open without Close appends a second set of entries.
        ''' </summary>
        Public Sub Open(ByVal Query As String, ByVal Connection As ADODB.Connection, Optional ByRef CursorType As ADODB.CursorTypeEnum = 0, Optional ByVal LockedType As ADODB.LockTypeEnum = 1)

            Dim rst As New ADODB.Recordset

            Try
                myConnection = Connection
                ' Each pair of spaces becomes one in a single pass. Example: "SELECT *  FROM t"
                ' becomes "SELECT * FROM t", but three spaces in a row leave two, and those give
                ' an empty token in the space-based parsing below.
                QueryString = Query.Replace("  ", " ")
                rst.Open(QueryString, Connection, CursorType, LockedType)
                EOF = rst.EOF
                BOF = rst.BOF
                TableName = GetTableName()
                WhereUsed = GetWhereUsed()

                Dim i As Int16
                Dim arrTemp() As Object
                For i = 0 To rst.Fields.Count - 1
                    Dim strName As String = rst.Fields(i).Name
                    Dim intValue As Object = DBNull.Value
                    Dim TypeColumn As ADODB.DataTypeEnum = rst.Fields(i).Type
                    Dim PrimaryKey As Boolean = False
                    Dim blnChanged As Boolean = False

                    If Not rst.EOF Then
                        intValue = rst.Fields(i).Value
                    End If

                    arrTemp = {strName, intValue, TypeColumn, blnChanged, PrimaryKey}
                    arrFields.Add(arrTemp)

                Next
                rst.Close()

            Catch ex As Exception
                ' Errors are passed to SendError and not thrown. After a failed Open the field
                ' list may be empty or partial, and later field access throws "não existe".
                SendError(ex.Message, ex.StackTrace, False, "", "", "")
            Finally
                rst = Nothing
            End Try

        End Sub

        ''' <summary>
        ''' Resets the buffer so the instance can be opened again. blnInsert and blnCloned become
        ''' False, and CommandExecuted keeps the last statement.
        ''' </summary>
        Public Sub Close()
            Me.myConnection = Nothing
            Me.blnInsert = Nothing
            Me.arrFields.Clear()
            Me.blnCloned = Nothing
            Me.QueryString = Nothing
            Me.TableName = Nothing
            Me.WhereUsed = Nothing
            Me.BOF = Nothing
            Me.EOF = Nothing
        End Sub
        ''' <summary>
        ''' Finds the table's primary key columns in the PostgreSQL catalogs, casting TableName
        ''' through ::regclass with its quotes doubled. It then sets flag 4 on each entry with a
        ''' matching name, which CreateWhereClause relies on. Errors are rethrown carrying only the
        ''' message.
        ''' </summary>
        Private Sub GetPrimaryKeys()
            Dim rst As New ADODB.Recordset
            Try
                Dim PrimaryQuery As String = "SELECT pg_attribute.attname as column_name, format_type(pg_attribute.atttypid, pg_attribute.atttypmod) FROM pg_index, pg_class, pg_attribute WHERE pg_class.oid = '" + Me.TableName.Replace("'", "''") + "'::regclass AND indrelid = pg_class.oid AND pg_attribute.attrelid = pg_class.oid AND pg_attribute.attnum = any(pg_index.indkey) AND indisprimary"

                rst.Open(PrimaryQuery, Me.myConnection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not rst.EOF Then
                    Do While Not rst.EOF
                        Dim i As Int16
                        For i = 0 To arrFields.Count - 1
                            If arrFields(i)(0) = rst.Fields("column_name").Value Then
                                arrFields(i)(4) = True
                            End If
                        Next
                        rst.MoveNext()
                    Loop
                End If

                rst.Close()

            Catch ex As Exception
                Throw New Exception(ex.Message)
            Finally
                rst = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Takes the token after the first "from", compared case-insensitively. Example: "SELECT *
        ''' FROM produtos WHERE id = 5" gives "produtos". Tokens are split on single spaces only, so
        ''' a FROM next to a line break is not seen. A "from" as the last token makes _parts(i + 1)
        ''' throw, which Open's handler reports.
        ''' </summary>
        Private Function GetTableName() As String

            Dim i As Int16
            Dim _parts() As String = Split(QueryString, " ")
            Dim TableName_ As String = ""

            For i = 0 To _parts.Length - 1
                Dim txt As String = _parts(i).ToLower
                If txt = "from" Then
                    TableName_ = _parts(i + 1).ToString
                    Exit For
                End If
            Next

            Return TableName_

        End Function

        ''' <summary>
        ''' Collects the tokens after the first "where" until "order" or "limit", each preceded by a
        ''' space. Example: "SELECT * FROM produtos WHERE id = 5 ORDER BY nome" gives " id = 5".
        ''' Without a WHERE the result is "".
        ''' </summary>
        Private Function GetWhereUsed() As String

            Dim blnChange As Boolean
            Dim i As Int16
            Dim _parts() As String = Split(QueryString, " ")
            Dim WhereUsed_ As String = ""

            For i = 0 To _parts.Length - 1
                ' The test runs before blnChange is set for the current token, so the "where" word
                ' itself is not collected. "order" and "limit" are excluded here because the Exit
                ' For below comes after this append.
                If blnChange And _parts(i).ToLower <> "order" And _parts(i).ToLower <> "limit" Then
                    WhereUsed_ = WhereUsed_ & " " & _parts(i)
                End If
                Dim txt As String = _parts(i).ToLower
                If txt = "where" Then
                    blnChange = True
                ElseIf (txt = "order") Then
                    Exit For
                ElseIf (txt = "limit") Then
                    Exit For
                End If
            Next

            Return WhereUsed_

        End Function

        ''' <summary>
        ''' Only switches Update to INSERT mode. Values loaded by Open stay in place, but only
        ''' fields assigned since Open, or all fields after Clone, are inserted.
        ''' </summary>
        Public Sub AddNew()
            Me.blnInsert = True
        End Sub
        ''' <summary>
        ''' In INSERT mode it writes the changed fields. Otherwise it builds an UPDATE of the
        ''' changed fields filtered by WhereUsed, which affects every row the opened query's WHERE
        ''' matched, not just the buffered row. The statement runs on the connection given to Open.
        ''' </summary>
        Public Sub Update()
            Try
                Dim SqlUpdate As String = ""
                If Me.blnInsert Then
                    SqlUpdate = "INSERT INTO " + Me.TableName + " " + CreateInsertString()
                Else
                    If Me.blnCloned Then
                        Throw New Exception("UPDATE não pode ser executado a partir de clone.")
                    End If
                    SqlUpdate = "UPDATE " + Me.TableName + " SET " + CreateUpdateString() + " WHERE " + Me.WhereUsed
                End If
                Me.CommandExecuted = SqlUpdate
                Me.myConnection.Execute(SqlUpdate, ADODB.ExecuteOptionEnum.adExecuteNoRecords)
            Catch ex As Exception
                ' The rethrown message appends the SQL text to help diagnose the server error.
                Throw New Exception(ex.Message & vbNewLine & Me.CommandExecuted)
            End Try
        End Sub

        ''' <summary>
        ''' Builds "(col, ...) VALUES (val, ...)" from the changed fields. Numbers use ToString with
        ''' the comma replaced by a dot, so a pt-BR 12,5 becomes 12.5. Dates and times are formatted
        ''' as ISO text, and strings are quoted with single quotes doubled. Example: nome = "O'Neil"
        ''' and preco = 12.5 give "(nome, preco) VALUES ('O''Neil', 12.5)". With no changed field
        ''' the result is "() VALUES ()".
        ''' </summary>
        Private Function CreateInsertString() As String
            Dim ValuesString As String = ""
            Dim FieldString As String = ""

            Dim i As Int16
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(3) = True Then
                    FieldString = FieldString & ", " & arrFields(i)(0)
                    If (arrFields(i)(1) IsNot DBNull.Value) Then
                        If (arrFields(i)(2) = ADODB.DataTypeEnum.adBigInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adInteger) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adNumeric) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adSmallInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adTinyInt) Then
                            ValuesString = ValuesString & ", " & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adCurrency Then
                            ValuesString = ValuesString & ", " & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDecimal Then
                            ValuesString = ValuesString & ", " & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDouble Then
                            ValuesString = ValuesString & ", " & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBDate) Then
                            ValuesString = ValuesString & ", '" & Format(CType(arrFields(i)(1), Date), "yyyy-MM-dd") & "'"
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDBTime Then
                            ValuesString = ValuesString & ", '" & Format(CType(arrFields(i)(1), Date), "HH:mm:ss") & "'"
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDBTimeStamp Then
                            ValuesString = ValuesString & ", '" & Format(CType(arrFields(i)(1), Date), "yyyy-MM-dd HH:mm:ss") & "'"
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adWChar) Then
                            ValuesString = ValuesString & ", '" & arrFields(i)(1).ToString.Replace("'", "''") & "'"
                        Else
                            ValuesString = ValuesString & ", '" & arrFields(i)(1).ToString.Replace("'", "''") & "'"
                        End If

                    Else
                        ValuesString = ValuesString & ", null"

                    End If
                End If
            Next
            ' Mid from position 2 drops the leading comma, and Trim removes the space after it.
            FieldString = "(" & Mid(FieldString, 2).Trim & ")"
            ValuesString = "(" & Mid(ValuesString, 2).Trim & ")"

            Return FieldString & " VALUES " & ValuesString

        End Function

        ''' <summary>
        ''' Builds "col=val" pairs for the changed fields with the same formatting as
        ''' CreateInsertString, for example " nome='Ana', preco=12.5". The leading space left by Mid
        ''' is harmless after SET.
        ''' </summary>
        Private Function CreateUpdateString() As String
            Dim UpdateString As String = ""
            Dim i As Int16
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(3) = True Then
                    If arrFields(i)(1) IsNot DBNull.Value Then
                        If (arrFields(i)(2) = ADODB.DataTypeEnum.adBigInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adInteger) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adNumeric) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adSmallInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adTinyInt) Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adCurrency Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDecimal Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDouble Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString.Replace(",", ".")
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBDate) Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "='" & Format(CType(arrFields(i)(1), Date), "yyyy-MM-dd") & "'"
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDBTime Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "='" & Format(CType(arrFields(i)(1), Date), "HH:mm:ss") & "'"
                        ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDBTimeStamp Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "='" & Format(CType(arrFields(i)(1), Date), "yyyy-MM-dd HH:mm:ss") & "'"
                        ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adWChar) Then
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "='" & arrFields(i)(1).ToString.Replace("'", "''") & "'"

                        Else
                            UpdateString = UpdateString & ", " & arrFields(i)(0) & "='" & arrFields(i)(1).ToString.Replace("'", "''") & "'"

                        End If
                    Else
                        UpdateString = UpdateString & ", " & arrFields(i)(0) & "=null"
                    End If
                End If
            Next

            UpdateString = Mid(UpdateString, 2)

            Return UpdateString

        End Function

        ''' <summary>
        ''' Builds "pk=value AND ..." from the fields flagged as primary key by GetPrimaryKeys; Mid
        ''' from position 6 strips the leading " AND ". Values use plain ToString, so numbers and
        ''' dates appear in the current culture's format, unlike in the INSERT and UPDATE builders.
        ''' </summary>
        Private Function CreateWhereClause() As String

            Dim WhereString As String = ""
            Dim i As Int16
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(4) = True Then
                    If (arrFields(i)(2) = ADODB.DataTypeEnum.adBigInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adInteger) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adNumeric) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adSmallInt) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adTinyInt) Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString
                    ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adCurrency Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString
                    ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDecimal Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString
                    ElseIf arrFields(i)(2) = ADODB.DataTypeEnum.adDouble Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "=" & arrFields(i)(1).ToString
                    ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBDate) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBTime) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adDBTimeStamp) Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "='" & arrFields(i)(1).ToString & "'"
                    ElseIf (arrFields(i)(2) = ADODB.DataTypeEnum.adChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adLongVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adVarWChar) Or (arrFields(i)(2) = ADODB.DataTypeEnum.adWChar) Then
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "='" & arrFields(i)(1).ToString.Replace("'", "''") & "'"
                    Else
                        WhereString = WhereString & " AND " & arrFields(i)(0) & "='" & arrFields(i)(1).ToString.Replace("'", "''") & "'"
                    End If
                End If
            Next
            WhereString = Mid(WhereString, 6)

            Return WhereString

        End Function

        ''' <summary>
        ''' Marks every field as changed so that an INSERT copies the whole buffered row. It also
        ''' blocks UPDATE, so a cloned buffer is used with AddNew.
        ''' </summary>
        Public Sub Clone()

            Dim i As Int16
            For i = 0 To arrFields.Count - 1
                arrFields(i)(3) = True
            Next
            Me.blnCloned = True

        End Sub

        ''' <summary>
        ''' Clears the changed flag of the first field with this name so it is left out of the
        ''' generated SQL, for example a key generated by the database after Clone. An unknown name
        ''' is ignored without error.
        ''' </summary>
        Public Sub Supress(ByVal FieldName As String)

            Dim i As Int16
            For i = 0 To arrFields.Count - 1
                If arrFields(i)(0) = FieldName Then
                    arrFields(i)(3) = False
                    Exit For
                End If
            Next

        End Sub

    End Class

    ''' <summary>
    ''' Enveloped XML-DSig signing with an X.509 certificate from the user's store.
    ''' </summary>
    Public Class XMLSign

        ''' <summary>
        ''' Looks up the certificate in CurrentUser\My by a fixed subject distinguished name. It
        ''' loads the input with whitespace preserved, signs it, and saves to FilePathOutput.
        ''' </summary>
        Public Sub AssinarArquivo(ByVal FilePathInput As String, ByVal FilePathOutput As String, Optional ByVal Elemento As String = "", Optional ByVal Atributo As String = "")
            Dim Certificate As String = "CN=Mivirex Inc"
            Dim X509Cert As New Security.Cryptography.X509Certificates.X509Certificate2
            Dim MyUserStore As New Security.Cryptography.X509Certificates.X509Store("MY", Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
            MyUserStore.Open(Security.Cryptography.X509Certificates.OpenFlags.OpenExistingOnly)
            Dim MyCertificates As Security.Cryptography.X509Certificates.X509Certificate2Collection = MyUserStore.Certificates
            ' validOnly False means an expired or otherwise invalid certificate still matches.
            Dim MySigningCertificates As Security.Cryptography.X509Certificates.X509Certificate2Collection = MyCertificates.Find(Security.Cryptography.X509Certificates.X509FindType.FindBySubjectDistinguishedName, Certificate, False)
            MyUserStore.Close()
            ' Takes the first match; when none is found, Item(0) throws.
            X509Cert = MySigningCertificates.Item(0)
            Dim MyXMLDoc As New XmlDocument()
            ' Whitespace is kept because the digest covers the exact text, and reformatting on
            ' load or save would change what a verifier computes.
            MyXMLDoc.PreserveWhitespace = True
            MyXMLDoc.Load(FilePathInput)
            SignXml(MyXMLDoc, X509Cert, Elemento, Atributo)
            MyXMLDoc.Save(FilePathOutput)
        End Sub

        ''' <summary>
        ''' Signs the element named Elemento, referenced by "#" plus the value of its Atributo
        ''' attribute, or the whole document when no such element exists. The signature is appended
        ''' as the last child of the root element. Key must carry a private key for SigningKey to be
        ''' usable.
        ''' </summary>
        Public Shared Sub SignXml(ByVal Doc As XmlDocument, ByVal Key As System.Security.Cryptography.X509Certificates.X509Certificate2, ByVal Elemento As String, ByVal Atributo As String)
            If Doc Is Nothing Then
                Throw New ArgumentException("Empty XML Document Object ?")
            End If
            If Key Is Nothing Then
                Throw New ArgumentException("Empty KeyManager Provider ?")
            End If
            Dim SignedXML As New Security.Cryptography.Xml.SignedXml(Doc)
            SignedXML.SigningKey = Key.PrivateKey
            Dim XMLReference As New Security.Cryptography.Xml.Reference()
            Dim xel As XmlElement
            ' An empty or absent tag name yields no node, which selects Uri "", the whole
            ' document.
            Dim node As XmlNode = Doc.GetElementsByTagName(Elemento).Item(0)
            If node Is Nothing Then
                XMLReference.Uri = ""
            Else
                Dim attr As XmlAttributeCollection = node.Attributes
                For Each attribute As XmlAttribute In attr
                    If attribute.Name = Atributo Then
                        ' Example: <infNFe Id="NFe123"> with Atributo "Id" gives the reference
                        ' "#NFe123".
                        XMLReference.Uri = "#" & attribute.InnerText
                    End If
                Next
            End If
            ' The enveloped transform removes the Signature element from the digested content, so
            ' appending it afterwards does not change the digest. C14N then canonicalizes the
            ' content before hashing.
            Dim MyEnvelopedTransform As New Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform()
            XMLReference.AddTransform(MyEnvelopedTransform)
            Dim MyC14NTransform As New Security.Cryptography.Xml.XmlDsigC14NTransform()
            XMLReference.AddTransform(MyC14NTransform)
            SignedXML.AddReference(XMLReference)
            SignedXML.ComputeSignature()
            xel = SignedXML.GetXml()
            Doc.DocumentElement.AppendChild(Doc.ImportNode(xel, True))
        End Sub

    End Class

    ''' <summary>
    ''' Stores a hash of an element's content in its "rash" attribute and later checks the content
    ''' against it.
    ''' </summary>
    Public Class XMLRash

        ''' <summary>
        ''' Hashes the inner XML of the first element with tag Elemento, stores the result in a
        ''' "rash" attribute on that element, and saves the file in place. InnerXml excludes the
        ''' element's own attributes, so adding "rash" does not change the hashed content. Append
        ''' replaces an existing attribute of the same name, so running it again refreshes the
        ''' value. Errors go to SendError.
        ''' </summary>
        Public Sub AddRash(ByVal xmlPath As String, ByVal Elemento As String)
            Try
                Dim HashGenerator As New ClsCrypto
                Dim xmlDoc As New XmlDocument
                Dim StrValue As String
                Dim ConteudoNode As String
                Dim atrRash As XmlAttribute
                With xmlDoc
                    .Load(xmlPath)
                    If .GetElementsByTagName(Elemento).Count = 0 Then Throw New Exception("Elemento [" & Elemento & "] não encontrado!")
                    ConteudoNode = .GetElementsByTagName(Elemento).Item(0).InnerXml

                    StrValue = HashGenerator.GeraHashMD5(ConteudoNode)

                    atrRash = xmlDoc.CreateAttribute("rash")
                    atrRash.Value = StrValue
                    .GetElementsByTagName(Elemento).Item(0).Attributes.Append(atrRash)

                    .Save(xmlPath)

                End With

            Catch ex As Exception
                SendError(ex.Message, ex.StackTrace, False, "", "", "")
            End Try

        End Sub

        ''' <summary>
        ''' Recomputes the hash of the first element's inner XML and returns True only when it
        ''' equals the stored "rash" value. A mismatch leaves the function with the default False. A
        ''' missing element or attribute raises an error that is passed to SendError, and the
        ''' function also returns False.
        ''' </summary>
        Public Function ValidaRash(ByVal xmlPath As String, ByVal Elemento As String) As Boolean
            Try
                Dim xmlDoc As New XmlDocument
                Dim HashGenerator As New ClsCrypto
                Dim StrValue As String
                Dim StrValidar As String
                Dim ConteudoNode As String
                With xmlDoc
                    .Load(xmlPath)
                    If .GetElementsByTagName(Elemento).Count = 0 Then Throw New Exception("Elemento [" & Elemento & "] não encontrado!")
                    StrValue = .GetElementsByTagName(Elemento).Item(0).Attributes("rash").Value
                    ConteudoNode = .GetElementsByTagName(Elemento).Item(0).InnerXml
                    StrValidar = HashGenerator.GeraHashMD5(ConteudoNode)

                    If StrValue <> StrValidar Then Exit Function

                    Return True

                End With
            Catch ex As Exception
                SendError(ex.Message, ex.StackTrace, False, "", "", "")
            End Try

        End Function

    End Class

End Class
