' Stand-in for Crystal Reports (CrystalDecisions.*, Windows only, not served by any registry). A
' report is a layout file of this stand-in's own plain XML format (any extension, e.g. .rpt):
'   <relatorio largura="11906" altura="16838">            page size in twips (1/1440 inch)
'     <objeto nome="xNome1" campo="dtEmit.xNome" x="" y="" largura="" altura="" fonte="9" negrito="s"/>
'     <objeto nome="rotulo1" texto="DANFE" .../>            fixed text
'     <objeto nome="quadro1" caixa="s" .../>                a box
'     <detalhe tabela="dtProd" y="" ate="" altura="">       repeated for each row, y relative to it
'       <objeto .../>
'     </detalhe>
'   </relatorio>
' Its tables and fields are those its objects name in campo. Load reads the layout, SetDataSource
' keeps the data, the viewer draws the pages and ExportToDisk writes them as a PDF (PDFsharp). Only
' the members RePro calls are here.
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace CrystalDecisions.Shared

    ''' <summary>Page margins in twips.</summary>
    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer

        Public Sub New(ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer)
            Me.leftMargin = leftMargin
            Me.topMargin = topMargin
            Me.rightMargin = rightMargin
            Me.bottomMargin = bottomMargin
        End Sub
    End Structure

    ''' <summary>
    ''' Only PortableDocFormat is defined; Crystal's enum also has Word, Excel, rich text and other
    ''' targets.
    ''' </summary>
    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportObject
        Public Property Name As String
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property Height As Integer
        Public Property Width As Integer
        Friend Campo As String
        Friend Texto As String
        Friend Caixa As Boolean
        Friend Fonte As Single
        Friend Negrito As Boolean
        Friend Detalhe As Boolean
    End Class

    Public Class ReportObjects
        Friend ReadOnly Lista As New List(Of ReportObject)

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        ''' <summary>By position, or by name (Nothing when no object has it).</summary>
        Default Public ReadOnly Property Item(ByVal index As Object) As ReportObject
            Get
                If TypeOf index Is String Then Return Lista.FirstOrDefault(Function(o) o.Name = CStr(index))
                Return Lista(CInt(index))
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
    End Class

    Public Class DatabaseFieldDefinition
        Public Property Name As String
    End Class

    Public Class DatabaseFieldDefinitions
        Friend ReadOnly Lista As New List(Of DatabaseFieldDefinition)

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DatabaseFieldDefinition
            Get
                Return Lista(index)
            End Get
        End Property
    End Class

    Public Class Table
        Public Property Name As String
        Public ReadOnly Property Fields As New DatabaseFieldDefinitions
    End Class

    Public Class Tables
        Friend ReadOnly Lista As New List(Of Table)

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Table
            Get
                If TypeOf index Is String Then Return Lista.FirstOrDefault(Function(t) t.Name = CStr(index))
                Return Lista(CInt(index))
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    ''' <summary>
    ''' Only margins are kept; Crystal's PrintOptions also carries paper size, orientation and
    ''' printer name, none of which exist here.
    ''' </summary>
    Public Class PrintOptions
        Friend Margens As New CrystalDecisions.Shared.PageMargins

        Public Sub ApplyPageMargins(ByVal margins As CrystalDecisions.Shared.PageMargins)
            Margens = margins
        End Sub
    End Class

    ''' <summary>
    ''' One drawing step of a page, in twips from the page's corner.
    ''' </summary>
    Friend Class Passo
        Public X, Y, Largura, Altura As Integer
        Public Texto As String
        Public Imagem As Byte()
        Public Caixa As Boolean
        Public Fonte As Single
        Public Negrito As Boolean
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component
        Private lstDetalhe As XElement
        Friend Largura As Integer = 11906
        Friend Altura As Integer = 16838
        Private ds As DataSet

        Public Property ReportDefinition As New ReportDefinition
        Public Property Database As New Database
        Public Property PrintOptions As New PrintOptions

        ''' <summary>
        ''' Reads the layout: its objects, and the tables and fields they name.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            Close()
            Dim layout As XElement = XElement.Load(filename)
            Largura = CInt(If(layout.@largura, "11906"))
            Altura = CInt(If(layout.@altura, "16838"))
            lstDetalhe = layout.Element("detalhe")
            For Each obj In layout.Descendants("objeto")
                Dim o As New ReportObject With {.Name = obj.@nome, .Left = CInt(If(obj.@x, "0")), .Top = CInt(If(obj.@y, "0")),
                    .Width = CInt(If(obj.@largura, "0")), .Height = CInt(If(obj.@altura, "0")), .Campo = obj.@campo, .Texto = obj.@texto,
                    .Caixa = obj.@caixa = "s", .Fonte = CSng(Val(If(obj.@fonte, "8"))), .Negrito = obj.@negrito = "s", .Detalhe = obj.Parent.Name = "detalhe"}
                ReportDefinition.ReportObjects.Lista.Add(o)
                If String.IsNullOrEmpty(o.Campo) OrElse Not o.Campo.Contains(".") Then Continue For
                Dim partes() As String = o.Campo.Split("."c)
                Dim tabela As Table = Database.Tables(partes(0))
                If tabela Is Nothing Then
                    tabela = New Table With {.Name = partes(0)}
                    Database.Tables.Lista.Add(tabela)
                End If
                If Not tabela.Fields.Lista.Any(Function(f) f.Name = partes(1)) Then tabela.Fields.Lista.Add(New DatabaseFieldDefinition With {.Name = partes(1)})
            Next
        End Sub

        Public Sub Close()
            ReportDefinition = New ReportDefinition
            Database = New Database
            lstDetalhe = Nothing
            ds = Nothing
        End Sub

        ''' <summary>
        ''' Only a DataSet is accepted and anything else fails the cast, whereas Crystal's
        ''' SetDataSource also has overloads for a DataTable, an IDataReader or an IEnumerable.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSet As Object)
            ds = CType(dataSet, DataSet)
        End Sub

        Private Function Valor(ByVal campo As String, ByVal linha As DataRow) As Object
            Dim partes() As String = campo.Split("."c)
            If ds Is Nothing OrElse Not ds.Tables.Contains(partes(0)) Then Return ""
            Dim tabela As DataTable = ds.Tables(partes(0))
            If Not tabela.Columns.Contains(partes(1)) Then Return ""
            If linha Is Nothing OrElse linha.Table IsNot tabela Then
                If tabela.Rows.Count = 0 Then Return ""
                linha = tabela.Rows(0)
            End If
            Return linha(partes(1))
        End Function

        Private Function Desenhar(ByVal o As ReportObject, ByVal dy As Integer, ByVal linha As DataRow) As Passo
            Dim p As New Passo With {.X = o.Left + PrintOptions.Margens.leftMargin, .Y = o.Top + dy + PrintOptions.Margens.topMargin,
                .Largura = o.Width, .Altura = o.Height, .Caixa = o.Caixa, .Fonte = o.Fonte, .Negrito = o.Negrito, .Texto = o.Texto}
            If Not String.IsNullOrEmpty(o.Campo) Then
                Dim v As Object = Valor(o.Campo, linha)
                If TypeOf v Is Byte() Then p.Imagem = CType(v, Byte()) Else p.Texto = If(IsDBNull(v), "", CStr(v))
            End If
            Return p
        End Function

        ''' <summary>
        ''' The pages: the fixed objects on each, the detail rows one under another from the
        ''' detail's top, going on to the next page past its bottom. Hidden objects (no width or
        ''' height) are left out.
        ''' </summary>
        Friend Function Paginas() As List(Of List(Of Passo))
            Dim objetos = ReportDefinition.ReportObjects.Lista.Where(Function(o) o.Width > 0 AndAlso o.Height > 0).ToList
            Dim linhas As New List(Of DataRow)
            Dim y0 As Integer = 0, ate As Integer = Altura, alturaLinha As Integer = 240
            If lstDetalhe IsNot Nothing Then
                y0 = CInt(lstDetalhe.@y) : ate = CInt(If(lstDetalhe.@ate, Altura.ToString)) : alturaLinha = CInt(If(lstDetalhe.@altura, "240"))
                If ds IsNot Nothing AndAlso ds.Tables.Contains(lstDetalhe.@tabela) Then linhas = ds.Tables(lstDetalhe.@tabela).Rows.Cast(Of DataRow).ToList
            End If
            Dim porPagina As Integer = Math.Max(1, (ate - y0) \ alturaLinha)
            Dim resultado As New List(Of List(Of Passo))
            Dim inicio As Integer = 0
            Do
                Dim pagina As New List(Of Passo)
                For Each o In objetos.Where(Function(x) Not x.Detalhe)
                    pagina.Add(Desenhar(o, 0, Nothing))
                Next
                For i As Integer = inicio To Math.Min(linhas.Count, inicio + porPagina) - 1
                    For Each o In objetos.Where(Function(x) x.Detalhe)
                        pagina.Add(Desenhar(o, y0 + (i - inicio) * alturaLinha, linhas(i)))
                    Next
                Next
                resultado.Add(pagina)
                inicio += porPagina
            Loop While inicio < linhas.Count
            Return resultado
        End Function

        ''' <summary>A page drawn on a bitmap, at pixels per twip escala.</summary>
        Friend Function Imagem(ByVal pagina As List(Of Passo), ByVal escala As Single) As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, CInt(Largura * escala)), Math.Max(1, CInt(Altura * escala)))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                For Each p In pagina
                    Dim r As New RectangleF(p.X * escala, p.Y * escala, p.Largura * escala, p.Altura * escala)
                    If p.Caixa Then g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                    If p.Imagem IsNot Nothing AndAlso p.Imagem.Length > 0 Then
                        Using ms As New MemoryStream(p.Imagem), img As Image = Image.FromStream(ms)
                            g.DrawImage(img, r)
                        End Using
                    ElseIf Not String.IsNullOrEmpty(p.Texto) Then
                        Using f As New Font(FontFamily.GenericSansSerif, Math.Max(1.0F, p.Fonte * escala * 20), If(p.Negrito, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel)
                            g.DrawString(p.Texto, f, Brushes.Black, r)
                        End Using
                    End If
                Next
            End Using
            Return bmp
        End Function

        ''' <summary>
        ''' Writes the pages as a PDF, text as text (DejaVu Sans, embedded) and images as JPEG.
        ''' </summary>
        Public Sub ExportToDisk(ByVal formatType As CrystalDecisions.Shared.ExportFormatType, ByVal fileName As String)
            ' formatType is ignored and a PDF is always written, where Crystal writes the format
            ' asked for.
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New Fontes
            Using pdf As New PdfSharp.Pdf.PdfDocument
                For Each pagina In Paginas()
                    Dim page = pdf.AddPage()
                    page.Width = XUnit.FromPoint(Largura / 20)
                    page.Height = XUnit.FromPoint(Altura / 20)
                    Using gfx As XGraphics = XGraphics.FromPdfPage(page)
                        For Each p In pagina
                            Dim r As New XRect(p.X / 20, p.Y / 20, p.Largura / 20, p.Altura / 20)
                            If p.Caixa Then gfx.DrawRectangle(XPens.Black, r)
                            If p.Imagem IsNot Nothing AndAlso p.Imagem.Length > 0 Then
                                Using ms As New MemoryStream(p.Imagem), img As Image = Image.FromStream(ms), jpg As New MemoryStream
                                    img.Save(jpg, Imaging.ImageFormat.Jpeg)
                                    jpg.Position = 0
                                    gfx.DrawImage(XImage.FromStream(jpg), r)
                                End Using
                            ElseIf Not String.IsNullOrEmpty(p.Texto) Then
                                Dim tf As New PdfSharp.Drawing.Layout.XTextFormatter(gfx)
                                tf.DrawString(p.Texto, New XFont("DejaVu Sans", p.Fonte, If(p.Negrito, XFontStyleEx.Bold, XFontStyleEx.Regular)), XBrushes.Black, r)
                            End If
                        Next
                    End Using
                Next
                pdf.Save(fileName)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The fonts for the PDF: DejaVu Sans (regular and bold) from the system's font folders.
    ''' </summary>
    Friend Class Fontes
        Implements IFontResolver

        Public Function ResolveTypeface(ByVal familyName As String, ByVal bold As Boolean, ByVal italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            For Each pasta In {"/usr/share/fonts", "/usr/local/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
                If String.IsNullOrEmpty(pasta) OrElse Not Directory.Exists(pasta) Then Continue For
                Dim arquivo = Directory.GetFiles(pasta, faceName & ".ttf", SearchOption.AllDirectories).FirstOrDefault
                If arquivo IsNot Nothing Then Return File.ReadAllBytes(arquivo)
            Next
            Throw New FileNotFoundException("Fonte não encontrada: " & faceName & ".ttf")
        End Function
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Only None is defined; Crystal's enum also names the group tree and parameter panel views.
    ''' </summary>
    Public Enum ToolPanelViewType
        None = 0
    End Enum

    ''' <summary>
    ''' Shows the pages of the report in ReportSource, one under another, scrolling.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits UserControl

        ''' <summary>
        ''' The viewer is only this scrolling panel of page images, without the toolbar (print,
        ''' export, page navigation, search) that Crystal's viewer shows.
        ''' </summary>
        Private ReadOnly pnlPaginas As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
        Private objRelatorio As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Private intZoom As Integer = 1

        ''' <summary>
        ''' These five properties are only stored and change nothing shown, whereas Crystal's viewer
        ''' applies them; a selection formula there filters the records.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property SelectionFormula As String
        Public Property ShowGroupTreeButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType
        Public Property ViewTimeSelectionFormula As String

        Public Sub New()
            Controls.Add(pnlPaginas)
        End Sub

        Public Property ReportSource As Object
            Get
                Return objRelatorio
            End Get
            Set(ByVal value As Object)
                ' A string naming a report file, which Crystal's viewer accepts as ReportSource,
                ' fails this cast.
                objRelatorio = CType(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                Mostrar()
            End Set
        End Property

        ''' <summary>1 fits the page width, 2 the whole page, any other value is a percentage.</summary>
        Public Sub Zoom(ByVal ZoomLevel As Integer)
            intZoom = ZoomLevel
            Mostrar()
        End Sub

        Friend ReadOnly Property Paginas As List(Of PictureBox)
            Get
                Return pnlPaginas.Controls.OfType(Of PictureBox).ToList
            End Get
        End Property

        Private Sub Mostrar()
            For Each pb In Paginas
                pnlPaginas.Controls.Remove(pb)
                pb.Image.Dispose()
                pb.Dispose()
            Next
            If objRelatorio Is Nothing Then Return
            Dim escala As Single
            Select Case intZoom
                Case 1 : escala = Math.Max(200, pnlPaginas.ClientSize.Width - 30) / CSng(objRelatorio.Largura)
                Case 2 : escala = Math.Max(200, pnlPaginas.ClientSize.Height - 10) / CSng(objRelatorio.Altura)
                Case Else : escala = intZoom / 100.0F * 96 / 1440
            End Select
            For Each pagina In objRelatorio.Paginas()
                Dim img As Bitmap = objRelatorio.Imagem(pagina, escala)
                pnlPaginas.Controls.Add(New PictureBox With {.Image = img, .Size = img.Size, .Margin = New Padding(10)})
            Next
        End Sub
    End Class

End Namespace
