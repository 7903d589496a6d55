' Lets the user open an authorized NF-e XML file and shows it as a DANFE in a Crystal Reports
' viewer. On load the form maximizes and runs LoadConfig, which sets the shared connection string
' before angNFeXMLGen loads its settings. The toolbar's OPEN item calls AbrirProtocolo, which
' passes the chosen file to ShowRel. ShowRel builds a ReportDocument from angDANFE's data and
' margins, and when there is no logo it collapses the logo field and repositions the name and
' address fields. The viewer keeps the report it shows, and the report it replaces is closed and
' disposed.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Text
Imports System.IO

Public Class frmFerramentasDANFEVisualizar

    Private Sub frmViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized
            LoadConfig()
        Catch ex As Exception
            ' Load errors go to SendError instead of being rethrown, so the form still opens.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub
    Public Sub LoadConfig()
        Try
            'Seta a config inicial de acesso ao banco de dados
            Dim nfexmlgen As New angNFeXMLGen
            With nfexmlgen
                .Reset()
                ' myConnString is assigned through the type name, so it is shared state, and it is
                ' set before LoadConfigsFunctions runs.
                angNFeXMLGen.myConnString = strMyDBString
                Call .LoadConfigsFunctions()
            End With

        Catch ex As Exception
            ' The prefix lets the caller's error report show that the failure came from
            ' configuration loading.
            Throw New Exception("LoadConfig:Error:" & ex.Message)
        End Try

    End Sub

    Dim strAppPath As String = My.Application.Info.DirectoryPath.ToString
    Dim myDanfe As String = "" 'String com o nome do arquivo DANFE a ser manipulado.
    Dim PathBarra As String = strAppPath & "\temp\cod_barras.jpg"
    Dim PathLogo As String = ""
    Dim strMargens As String
    Dim myMargens As PageMargins
    Dim blnNoLogo As Boolean
    ''' <summary>
    ''' These names must match report objects in the Crystal template, because ShowRel looks them up
    ''' by name when the DANFE has no logo.
    ''' </summary>
    Dim strFldLogotipo As String = "logotipo1"
    Dim strFldxNome As String = "xNome1"
    Dim strFldxEndereco As String = "xEndereco1"

    Private Sub ShowRel(ByVal XMLFilePath As String)
        Dim myrep As New ReportDocument
        Try
            Dim angDanfe As New angDANFE
            ' Configuration is loaded before XMLFilePath is assigned, and Dados and Margens are
            ' read only after both steps.
            angDanfe.LoadConfig()
            angDanfe.XMLFilePath = XMLFilePath
            With myrep
                .Load(myCrystalFilePath)
                .SetDataSource(angDanfe.Dados)
                .PrintOptions.ApplyPageMargins(angDanfe.Margens)
                If angDanfe.NoLogo Then
                    'Modifca as propriedas do campo [Logo]
                    Call UpdateReportObjectProperties(myrep, strFldLogotipo, 0, 0, 0, 0, False)
                    ' Values of zero are skipped by UpdateReportObjectProperties. The name field
                    ' therefore keeps its top and height and gets Left 120 and Width 3480, and the
                    ' address field changes only its Left.
                    Call UpdateReportObjectProperties(myrep, strFldxNome, 0, 120, 0, 3480, True)
                    Call UpdateReportObjectProperties(myrep, strFldxEndereco, 0, 120, 0, 0, True)
                End If
            End With
            With CrystalReportViewer1
                ' The viewer stays hidden while its source is swapped and is shown again after
                ' zooming.
                .Visible = False
                ' The previous report is kept so it can be closed after the new one is assigned,
                ' which means the viewer never points at a disposed document.
                Dim oldRep As ReportDocument = TryCast(.ReportSource, ReportDocument)
                .ReportSource = myrep
                If oldRep IsNot Nothing AndAlso oldRep IsNot myrep Then
                    oldRep.Close()
                    oldRep.Dispose()
                End If
                .Zoom(1)
                .Visible = True
            End With

        Catch ex As Exception
            ' If the viewer already took myrep, it now owns it and it must not be disposed.
            ' Otherwise the half-built report is released here.
            If CrystalReportViewer1.ReportSource IsNot myrep Then
                myrep.Close()
                myrep.Dispose()
            End If
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Only positive dimensions are applied, so passing 0 keeps the current value. Visible=False
    ''' forces height and width to 0 whatever was passed, which hides the object. If no object is
    ''' found, nothing changes.
    ''' </summary>
    Private Sub UpdateReportObjectProperties(ByVal myReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument, ByVal reportObjectName As String, ByVal top As Integer, ByVal left As Integer, ByVal height As Integer, ByVal width As Integer, Optional ByVal Visible As Boolean = True)

        Try

            Dim reportObject As ReportObject = myReportDocument.ReportDefinition.ReportObjects(reportObjectName)
            If Not (reportObject Is Nothing) Then
                With reportObject
                    If top > 0 Then .Top = top
                    If left > 0 Then .Left = left
                    If height > 0 Then .Height = height
                    If width > 0 Then .Width = width
                    If Not Visible Then
                        .Height = 0
                        .Width = 0
                    End If
                End With
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub

    Private Sub tbDanfeViewer_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbDanfeViewer.ItemClicked

        ' Only the "OPEN" tag is handled, and clicks on other toolbar items do nothing.
        Select Case e.ClickedItem.Tag

            Case "OPEN"
                AbrirProtocolo()

        End Select

    End Sub

    Private Sub AbrirProtocolo()
        Try
            Try
                Dim myFile As New OpenFileDialog()
                Dim myResposta As DialogResult
                With myFile
                    .Title = "Abrir como"
                    ' FileName is cleared first, so cancelling the dialog leaves it empty and no
                    ' report is loaded, even though the dialog result is not checked.
                    .FileName = ""
                    .Filter = "Protocolo de Autorização de Uso (*procNFe.xml)|*procNFe.xml|XML Desconhecido (*.xml)|*.xml"
                    myResposta = .ShowDialog
                    If .FileName.ToString.Trim <> String.Empty Then
                        If File.Exists(.FileName.ToString.Trim) Then ShowRel(.FileName.ToString.Trim)
                    End If
                End With

            Catch ex As Exception
                ' Errors from the dialog or the file check appear in a message box instead of
                ' going to SendError.
                MsgBox("OpenFile:Error:" & ex.Message)
            End Try
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Builds a ReproTCP XML document with CodStatus and Mensagem and reparses it so the returned
    ''' string is the XmlDocument's OuterXml. If building fails, the same shape is returned with
    ''' status "999" and the exception message.
    ''' </summary>
    Private Function CreateReturn(ByVal CodStatus As String, ByVal Mensagem As String) As String
        Dim xmlDoc As New angXML
        Dim xmlDoc2 As New System.Xml.XmlDocument
        Dim strXML As String = ""

        Try

            With xmlDoc
                .Create()
                .Version = "1.0"
                .Encoding = "ISO-8859-1"

                .Add.Group("/ReproTCP", False)
                .Add.Tag("/ReproTCP/CodStatus", CodStatus, False)
                .Add.Tag("/ReproTCP/Mensagem", Mensagem, False)

                strXML = .XML

            End With

            With xmlDoc2
                .LoadXml(strXML)
                Return .OuterXml
            End With

        Catch ex As Exception
            With xmlDoc
                .Create()
                .Version = "1.0"
                .Encoding = "ISO-8859-1"

                .Add.Group("/ReproTCP", False)
                .Add.Tag("/ReproTCP/CodStatus", "999", False)
                .Add.Tag("/ReproTCP/Mensagem", ex.Message, False)

                strXML = .XML

            End With

            With xmlDoc2
                .LoadXml(strXML)
                Return .OuterXml
            End With

        End Try

    End Function

    ''' <summary>
    ''' Reads the chosen text file and Base64-decodes it as ASCII into a local. An empty or
    ''' cancelled file decodes to an empty string, and invalid Base64 raises a FormatException that
    ''' goes to SendError.
    ''' </summary>
    Private Sub Decode64()
        Try
            Dim strCode64 As String = ""
            Dim strStrDecode As String = ""
            Dim myFile As New OpenFileDialog()
            Dim myResposta As DialogResult
            With myFile
                .Title = "Abrir como"
                .FileName = ""
                .Filter = "Arquivos Texto simples (*.txt)|*.txt|todos os arquivos (*.*)|*.*"
                myResposta = .ShowDialog
                If .FileName.ToString.Trim <> String.Empty Then
                    If File.Exists(.FileName.ToString.Trim) Then strCode64 = File.ReadAllText(.FileName.ToString.Trim)
                End If
            End With

            strStrDecode = System.Text.Encoding.ASCII.GetString(Convert.FromBase64String(strCode64))

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try

    End Sub

    ''' <summary>
    ''' Encodes the file's text as ASCII bytes and then as Base64 into a local. Characters outside
    ''' ASCII become '?' before encoding.
    ''' </summary>
    Private Sub Encode64()
        Try
            Dim strCode64 As String = ""
            Dim strStrDecode As String = ""
            Dim myFile As New OpenFileDialog()
            Dim myResposta As DialogResult
            With myFile
                .Title = "Abrir como"
                .FileName = ""
                .Filter = "Arquivos Texto simples (*.txt)|*.txt|todos os arquivos (*.*)|*.*"
                myResposta = .ShowDialog
                If .FileName.ToString.Trim <> String.Empty Then
                    If File.Exists(.FileName.ToString.Trim) Then strCode64 = File.ReadAllText(.FileName.ToString.Trim)
                End If
            End With

            strStrDecode = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(strCode64))

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try

    End Sub

End Class
