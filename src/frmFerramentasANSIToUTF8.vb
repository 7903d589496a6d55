' A small form converts an XML file's text to UTF-8 and saves it. Toolbar clicks are routed by
' each button's Tag: open a file into the source box, convert the source box into the destination
' box through UTF8_Encode, or save the destination box. Each step works on the text boxes, so
' conversion uses whatever the source box holds at that moment, and saving writes whatever the
' destination box holds.
Imports System.IO

Public Class frmFerramentasANSIToUTF8

    Private Sub tbArquivoOrigem_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbArquivoOrigem.ItemClicked
        Try
            ' Tag is an Object compared to strings, so items whose Tag matches no case do nothing.
            Select Case e.ClickedItem.Tag
                Case "OP"
                    AbrirXML()
                Case "CNV"
                    ConverterToUTF8()
            End Select
        Catch ex As Exception
            ' Any exception in a toolbar action goes to SendError instead of escaping the event
            ' handler.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub tbArquivoDestino_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbArquivoDestino.ItemClicked
        Try
            Select Case e.ClickedItem.Tag
                Case "GR"
                    GravarArquivo()
            End Select
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub AbrirXML(Optional ByVal strFileName As String = "")
        Try
            Dim Arquivo As StreamReader
            Dim linha As String
            Dim StrResult As String
            Dim varTpNFImp As String = ""
            Dim strError As String = ""

            Dim YnipXML As New Xml.XmlDocument
            Dim dlgImp As New OpenFileDialog
            ' The toolbar calls this with no argument, so the dialog is shown each time;
            ' cancelling leaves FileName empty, and the check below then exits.
            If IsEmpty(strFileName) Then
                With dlgImp
                    .Title = "Arquivos XML"
                    .Filter = "Arquivos XML (*.xml)|*.xml"
                    .ShowDialog()
                    strFileName = .FileName
                End With
            End If
            If Trim(strFileName) = "" Then
                Exit Sub
            End If
            StrResult = ""
            If File.Exists(strFileName) Then
                ' The file is ANSI (ISO-8859-1), so it is read as such.
                Arquivo = New StreamReader(strFileName, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                linha = Arquivo.ReadLine
                While linha IsNot Nothing
                    ' ReadLine drops line terminators, so lines are joined with no separator:
                    ' "<a>" and "<b>" become "<a><b>".
                    StrResult += linha
                    linha = Arquivo.ReadLine
                End While
                Arquivo.Close()

            Else
                MessageBox.Show("Arquivo não existe")
                Exit Sub
            End If
            Me.txtXMLOrigem.Text = StrResult
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub ConverterToUTF8()
        Dim strXMLUTF8 As String
        Dim strXMLAnsi As String = txtXMLOrigem.Text
        strXMLUTF8 = UTF8_Encode(strXMLAnsi)
        txtXMLDestino.Text = strXMLUTF8
    End Sub

    Private Sub GravarArquivo()

        Dim saveFileDialog1 As New SaveFileDialog()
        Dim dr As DialogResult
        Dim FName As String

        saveFileDialog1.CheckFileExists = False
        saveFileDialog1.Title = "Arquivo XML |*.xml |"


        dr = saveFileDialog1.ShowDialog
        FName = saveFileDialog1.FileName

        ' VB treats Nothing as "" in string comparison, so a cancelled dialog's empty name lands
        ' here.
        If FName = Nothing Then
            MessageBox.Show("Arquivo Invalido", "Salvar Como", MessageBoxButtons.OK)
            Exit Sub
        End If

        ' Write the new contents.
        Dim MyFile As New StreamWriter(FName, False, System.Text.Encoding.UTF8)
        MyFile.Write(txtXMLDestino.Text)
        MyFile.Close()

    End Sub
End Class
