Imports System.IO
Imports System.Xml
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' The DANFE of a procNFe XML: the settings of the model, the data (a dsDANFE filled from the
''' XML) and the PDF made from them.
''' </summary>
Public Class angDANFE

    Private strXMLFilePath As String = ""
    ''' <summary>
    ''' Holds the logo path as the settings give it; it passes through FolderPattern before being
    ''' checked or read, and empty means no logo.
    ''' </summary>
    Private strLogotipo As String = ""
    ''' <summary>
    ''' Keeps its initial value unless LoadConfig finds exactly four parts in the margins setting.
    ''' </summary>
    Private myMargens As New PageMargins

    Public Property XMLFilePath() As String
        Get
            Return strXMLFilePath
        End Get
        Set(ByVal Value As String)
            strXMLFilePath = Value
        End Set
    End Property

    ''' <summary>
    ''' Top, bottom, left and right of nfe.danfe.margens (TxBxLxR), in twips.
    ''' </summary>
    Public ReadOnly Property Margens() As PageMargins
        Get
            Return myMargens
        End Get
    End Property

    ''' <summary>
    ''' True when no logo is set, or its file is missing.
    ''' </summary>
    Public ReadOnly Property NoLogo() As Boolean
        Get
            Return IsEmpty(strLogotipo) OrElse Not File.Exists(FolderPattern(strLogotipo))
        End Get
    End Property

    ''' <summary>
    ''' Reads the DANFE settings (the engine's GetConfig): the model file danfes\nfe.danfe.modelo
    ''' beside the exe, also left in myCrystalFilePath, the margins and the logo.
    ''' </summary>
    Public Sub LoadConfig()
        ' myCrystalFilePath is set here and read by SavePDF, so LoadConfig has to run before a
        ' report is loaded.
        myCrystalFilePath = strAppPath & "\danfes\" & angNFeXMLGen.GetConfig("nfe.danfe.modelo")
        Dim margem() As String = Split(angNFeXMLGen.GetConfig("nfe.danfe.margens"), "x")
        ' The setting is in TxBxLxR order, but PageMargins takes left, top, right, bottom, hence
        ' the index shuffle. For "500x400x300x200" that gives PageMargins(300, 500, 200, 400). Val
        ' turns a non-numeric part into 0, and any count other than four leaves the margins
        ' unchanged.
        If margem.Length = 4 Then myMargens = New PageMargins(CInt(Val(margem(2))), CInt(Val(margem(0))), CInt(Val(margem(3))), CInt(Val(margem(1))))
        strLogotipo = angNFeXMLGen.GetConfig("nfe.danfe.logotipo")
        ' "{ConfigNotFound}" is mapped to "" so that NoLogo reports no logo.
        If strLogotipo = "{ConfigNotFound}" Then strLogotipo = ""
    End Sub

    ''' <summary>
    ''' A dsDANFE with the NF-e of XMLFilePath: identification and protocol, issuer, recipient,
    ''' one row per product, totals, transport, installments, and the barcode of the key and the
    ''' logo as images.
    ''' </summary>
    Public ReadOnly Property Dados() As dsDANFE
        Get
            Dim ds As New dsDANFE
            Dim xDoc As New XmlDocument
            xDoc.Load(strXMLFilePath)
            Dim nfe As XmlElement = xDoc.DocumentElement
            Dim chave As String = Valor(nfe, "chNFe")
            ' Without a chNFe element the key comes from the Id attribute of infNFe minus its
            ' first three characters, since Mid counts from 1; for example, "ABC123" gives "123".
            If chave = "" Then chave = Mid(CType(Primeiro(nfe, "infNFe"), XmlElement).GetAttribute("Id"), 4)

            ' Primeiro searches all descendants, so each of these is the first element of that
            ' name anywhere in the document.
            Dim ide As XmlNode = Primeiro(nfe, "ide")
            Dim ICMSTot As XmlNode = Primeiro(nfe, "ICMSTot")
            Dim emit As XmlNode = Primeiro(nfe, "emit")
            Dim dest As XmlNode = Primeiro(nfe, "dest")
            Dim transp As XmlNode = Primeiro(nfe, "transp")

            ' The protocol text joins nProt and dhRecbto with a space, and Trim drops that space
            ' when one or both are missing.
            ds.dtIde.AdddtIdeRow(chave, Valor(ide, "natOp"), Trim(Valor(nfe, "nProt") & " " & Valor(nfe, "dhRecbto")), Valor(ide, "dEmi"), Valor(ide, "dSaiEnt"),
                                 Valor(ide, "hSaiEnt"), Valor(ide, "nNF"), Valor(ide, "serie"), Valor(ide, "tpNF"), Valor(nfe, "infCpl"), Valor(ide, "tpAmb"))
            ' CNPJ and CPF are concatenated, so whichever of the two the issuer has fills the
            ' field. The address parts are joined with fixed separators even when they are empty.
            ds.dtEmit.AdddtEmitRow(Valor(emit, "CNPJ") & Valor(emit, "CPF"), Valor(emit, "IE"), Valor(emit, "IEST"), Valor(emit, "xNome"),
                                   Valor(emit, "xLgr") & ", " & Valor(emit, "nro") & " - " & Valor(emit, "xBairro") & " - " & Valor(emit, "xMun") & "/" & Valor(emit, "UF"))
            ds.dtDest.AdddtDestRow(Valor(dest, "CNPJ") & Valor(dest, "CPF"), Valor(dest, "IE"), Valor(dest, "xNome"), Valor(dest, "xLgr") & ", " & Valor(dest, "nro"),
                                   Valor(dest, "xBairro"), Valor(dest, "xMun"), Valor(dest, "CEP"), Valor(dest, "fone"), Valor(dest, "UF"))
            ' Adds one dtProd row per det, in document order. Each Valor searches the whole det,
            ' so a tag such as vBC takes its first occurrence inside the item.
            For Each det As XmlElement In nfe.GetElementsByTagName("det")
                ds.dtProd.AdddtProdRow(Valor(det, "cProd"), Valor(det, "xProd"), Valor(det, "NCM"), Valor(det, "CFOP"), Valor(det, "uCom"), Valor(det, "qCom"),
                                       Valor(det, "vUnCom"), Valor(det, "vDesc"), Valor(det, "vProd"), Valor(det, "orig"), Valor(det, "vBC"), Valor(det, "vBCST"),
                                       Valor(det, "vICMS"), Valor(det, "vICMSST"), Valor(det, "vIPI"), Valor(det, "pIPI"), Valor(det, "pICMS"), det.GetAttribute("nItem"),
                                       Valor(det, "infAdProd"))
            Next
            ds.dtTotal.AdddtTotalRow(Valor(ICMSTot, "vBC"), Valor(ICMSTot, "vICMS"), Valor(ICMSTot, "vBCST"), Valor(ICMSTot, "vST"), Valor(ICMSTot, "vProd"),
                                     Valor(ICMSTot, "vFrete"), Valor(ICMSTot, "vSeg"), Valor(ICMSTot, "vDesc"), Valor(ICMSTot, "vOutro"), Valor(ICMSTot, "vIPI"), Valor(ICMSTot, "vNF"))
            Dim transporta As XmlNode = Primeiro(transp, "transporta")
            ' When transp or transporta is absent, Primeiro returns Nothing and each Valor gives
            ' "", so the row is still added with empty fields.
            ds.dtTransp.AdddtTranspRow(Valor(transp, "modFrete"), Valor(transporta, "CNPJ") & Valor(transporta, "CPF"), Valor(transporta, "IE"), Valor(transporta, "xNome"),
                                       Valor(transporta, "xEnder"), Valor(transporta, "xMun"), Valor(transporta, "UF"), Valor(transp, "qVol"), Valor(transp, "esp"),
                                       Valor(transp, "marca"), Valor(transp, "pesoL"), Valor(transp, "pesoB"), Valor(transp, "nVol"), Valor(transp, "RNTC"),
                                       Valor(transp, "placa"), Valor(Primeiro(transp, "veicTransp"), "UF"))
            ' All installments go into one row with columns numbered 1 to 9. Any dup after the
            ' ninth is ignored, unused columns stay unset, and the row is added even when the XML
            ' has no dup.
            Dim dup As DataRow = ds.dtDup.NewRow
            Dim n As Integer = 0
            For Each d As XmlElement In nfe.GetElementsByTagName("dup")
                n += 1
                If n > 9 Then Exit For
                dup("nDup" & n) = Valor(d, "nDup")
                dup("dVenc" & n) = Valor(d, "dVenc")
                dup("vDup" & n) = Valor(d, "vDup")
            Next
            ds.dtDup.Rows.Add(dup)
            ' The barcode is made from the final key, and the logo column gets Nothing when NoLogo
            ' is true.
            ds.dtImages.AdddtImagesRow(CodigoDeBarras(chave), If(NoLogo, Nothing, File.ReadAllBytes(FolderPattern(strLogotipo))), Valor(ide, "verProc"))
            Return ds
        End Get
    End Property

    Private Function Primeiro(ByVal no As XmlNode, ByVal nome As String) As XmlNode
        ' A Nothing node gives Nothing, which lets calls chain over absent elements without
        ' checks.
        If no Is Nothing Then Return Nothing
        Return CType(no, XmlElement).GetElementsByTagName(nome).Item(0)
    End Function

    ''' <summary>
    ''' The text of the first element named nome under no, or "".
    ''' </summary>
    Private Function Valor(ByVal no As XmlNode, ByVal nome As String) As String
        Dim el As XmlNode = Primeiro(no, nome)
        Return If(el Is Nothing, "", el.InnerText)
    End Function

    ''' <summary>
    ''' The access key as an Interleaved 2 of 5 barcode (JPEG).
    ''' </summary>
    Private Function CodigoDeBarras(ByVal chave As String) As Byte()
        ' Each entry lists the five narrow (n) or wide (w) elements of one digit and is indexed by
        ' that digit.
        Dim padroes() As String = {"nnwwn", "wnnnw", "nwnnw", "wwnnn", "nnwnw", "wnwnn", "nwwnn", "nnnww", "wnnwn", "nwnwn"}
        ' Interleaved 2 of 5 encodes digits in pairs, so an odd-length key gets a leading 0.
        If chave.Length Mod 2 = 1 Then chave = "0" & chave
        ' The start pattern is four narrow elements, and the stop pattern "wnn" is appended after
        ' the loop.
        Dim barras As String = "nnnn"
        For i As Integer = 0 To chave.Length - 1 Step 2
            ' The first digit of each pair gives the bars and the second the spaces, and
            ' alternating a(k) and b(k) keeps the bars on even positions. A non-digit character
            ' makes CInt throw.
            Dim a As String = padroes(CInt(chave(i).ToString)), b As String = padroes(CInt(chave(i + 1).ToString))
            For k As Integer = 0 To 4
                barras &= a(k) & b(k)
            Next
        Next
        barras &= "wnn"
        ' Narrow elements are 1 pixel and wide ones 3, plus 10 pixels of margin on each side.
        ' Every digit pattern has two wide elements, so a pair costs 18 pixels, and a 44-digit key
        ' gives 4 + 22 × 18 + 5 + 20 = 425 pixels.
        Dim largura As Integer = 20 + barras.Sum(Function(c) If(c = "w"c, 3, 1))
        Using bmp As New Bitmap(largura, 50), g As Graphics = Graphics.FromImage(bmp), ms As New MemoryStream
            g.Clear(Color.White)
            Dim x As Integer = 10
            For i As Integer = 0 To barras.Length - 1
                Dim w As Integer = If(barras(i) = "w"c, 3, 1)
                ' Even positions are bars painted black, and odd positions are spaces left white.
                ' The start pattern has four elements and each pair adds ten, so the parity stays
                ' aligned.
                If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, x, 0, w, 50)
                x += w
            Next
            bmp.Save(ms, Imaging.ImageFormat.Jpeg)
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>
    ''' Renders the DANFE of XMLPath with the model of the settings into temp\PDFFileName beside
    ''' the exe, and returns that path.
    ''' </summary>
    Public Function SavePDF(ByVal XMLPath As String, ByVal PDFFileName As String) As String
        ' LoadConfig runs first because it sets the model path loaded below, and XMLFilePath has
        ' to be set before Dados is read.
        LoadConfig()
        XMLFilePath = XMLPath
        ' GetFileName drops any folder in PDFFileName, so the file always lands in the temp
        ' folder, and CreateDirectory does nothing when that folder already exists.
        Dim strPDF As String = strAppPath & "\temp\" & Path.GetFileName(PDFFileName)
        Directory.CreateDirectory(strAppPath & "\temp")
        Dim rpt As New ReportDocument
        rpt.Load(myCrystalFilePath)
        rpt.SetDataSource(Dados)
        rpt.PrintOptions.ApplyPageMargins(Margens)
        rpt.ExportToDisk(ExportFormatType.PortableDocFormat, strPDF)
        rpt.Close()
        Return strPDF
    End Function

End Class
