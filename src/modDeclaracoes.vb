' Holds the application's global state and the startup routines that fill it: connection strings,
' paths, registration data, XML writer settings and the TCP port. PegaConfiguracaoRePro reads
' registration data from config.xml into these globals and onto the splash form.
' PegaConexaoCliente reads the client connection string, password and port from the local SQLite
' settings table through mySQLite. WindowsVersion ends the process on Windows versions it does not
' accept. The first two routines report errors through SendError instead of raising them, so
' callers rely on blnStartRePro or on the globals being filled.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient

Module modDeclaracoes

    '-------------------------
    ' Declaraçoes Globais
    '-------------------------
    Public mySQLite As New clsRecordSet.RecordSet
    Public strConnString As String = ""
    Public strConnType As String = "ODBC"
    Public strDBVersion As String = "1.0"
    ''' <summary>
    ''' Module field initializers run in declaration order, so strAppPath must stay above
    ''' strConfigFile and strMyDBString, which are built from it.
    ''' </summary>
    Public strAppPath As String = My.Application.Info.DirectoryPath.ToString
    Public strConfigFile As String = strAppPath & "\config.xml"
    Public strAppVersion As String = My.Application.Info.Version.ToString
    Public strAppSerialKey As String = ""
    Public strAppRegPara As String = ""
    Public strAppRegDocto As String = ""
    Public strConfigVersion As String = "0.0"
    ''' <summary>
    ''' SQLite connection string for the database beside the executable; turning off the journal and
    ''' synchronous writes trades crash durability for speed.
    ''' </summary>
    Public strMyDBString As String = "data source=" & strAppPath & "\RePro.db3;" & _
                                     "Journal Mode=Off;" & _
                                     "Synchronous=OFF;" & _
                                     "Page Size=4096;"
    Public strMySysPassword As String = "<SYSTEM_PASSWORD>"
    Public myCrystalFilePath As String = ""
    Public myXmlSettings As System.Xml.XmlWriterSettings = New System.Xml.XmlWriterSettings
    Public blnStartRePro As Boolean
    Public TCPNumPort As Integer
    ''' <summary>
    ''' Description|pattern pairs in the form that file dialog Filter properties expect; the last
    ''' pair matches any XML file.
    ''' </summary>
    Public strXMLDialogFilters As Object = "Protocolos de Autorização de Uso (*procNFe.xml)|*procNFe.xml|" & _
                                           "Protocolos de Cancelamento de Uso (*procCancNFe.xml)|*procCancNFe.xml|" & _
                                           "NFe (*-nfe*.xml)|*-nfe*.xml|" & _
                                           "Envio de Lote (*-env-lot*.xml)|*-env-lot*.xml|" & _
                                           "Recibos de Lote (*-rec*.xml)|*-rec*.xml|" & _
                                           "Consulta de Situação do Recibo (*-ped-rec*.xml)|*-ped-rec*.xml|" & _
                                           "Resposta da Situação do Recibo (*-pro-rec*.xml)|*-pro-rec*.xml|" & _
                                           "Consulta de Status do Serviço (*-ped-sta*.xml)|*-ped-sta*.xml|" & _
                                           "Resposta do Status do Serviço (*-sta*.xml)|*-sta*.xml|" & _
                                           "Arquivos XML (*.xml)|*.xml"


    Public Sub PegaConfiguracaoRePro()
        Try
            Dim xmlConfigDoc As New System.Xml.XmlDocument
            With xmlConfigDoc
                .Load(strConfigFile)
                ' The registration block is mandatory, and throwing here skips every later step,
                ' so blnStartRePro keeps its default of False.
                If .SelectNodes("/Configuracoes/registro").Count = 0 Then Throw New Exception("RePro não possui dados de registro. Verifique o arquivo config.xml")
                ' The serial key is the chave attribute of the first registro node, while the name
                ' and document number come from its child elements.
                strAppSerialKey = .SelectNodes("/Configuracoes/registro").Item(0).Attributes("chave").InnerText
                strAppRegPara = .SelectNodes("/Configuracoes/registro/xNomeRazao").Item(0).InnerText
                strAppRegDocto = .SelectNodes("/Configuracoes/registro/nDocto").Item(0).InnerText
                With frmSplash
                    .lblChaveSerial.Text = strAppSerialKey
                    .lblRegistrado.Text = strAppRegPara
                End With
            End With

            With myXmlSettings
                .Indent = True
                .IndentChars = "  "
                .NewLineOnAttributes = False
                ' Any XML written with these shared settings uses ISO-8859-1 and a two-space
                ' indent.
                .Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
            End With
            ' Reached only when loading, registration and the settings above all succeeded.
            blnStartRePro = True

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False)
        End Try
    End Sub

    Public Sub PegaConexaoCliente()
        Try
            Dim NovoTCPNumPort As Long
            Dim myCrypto As New ClsCrypto
            Dim mySenha As String = ""
            myCrypto.SetVersion = "1.01"
            strConnString = mySQLite.ExecuteReturn("SELECT valor FROM configuracoes WHERE nome='conn.string'")
            strConnString = Replace(strConnString, vbCrLf, "")
            mySenha = myCrypto.DeCifra(mySQLite.ExecuteReturn("SELECT valor FROM configuracoes WHERE nome='conn.senha'"))
            ' The stored string carries a [DB.Password] token that is swapped for the decrypted
            ' conn.senha value, so the plain password exists only in memory.
            strConnString = strConnString.Replace("[DB.Password]", mySenha)
            NovoTCPNumPort = mySQLite.ExecuteReturn("SELECT valor FROM configuracoes WHERE nome='tcp.port'")
            ' Zero means no port has been loaded yet, so the first call takes the value silently.
            ' On later calls a changed port is stored and the user is told to restart: 9000 then
            ' 9100 prompts, while 9000 then 9000 does nothing.
            If TCPNumPort > 0 Then
                If TCPNumPort <> NovoTCPNumPort Then
                    TCPNumPort = NovoTCPNumPort
                    MsgBox("O Aplicativo deve ser reiniciado manualmente, para que as alterações tenham efeito!", MsgBoxStyle.Information)
                End If
            Else
                TCPNumPort = NovoTCPNumPort
            End If


        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False)
        End Try
    End Sub

    Public Sub WindowsVersion()

        Dim myOsInfo As OperatingSystem
        myOsInfo = Environment.OSVersion
        With myOsInfo

            Select Case .Platform
                Case PlatformID.Win32Windows
                    Select Case .Version.Minor
                        Case 0
                            SendError("RePro não roda em Windows 95")
                        Case 10
                            ' Build number and trimmed service pack are joined, so build 2222 with
                            ' pack "A" gives "2222A", which is treated as 98SE.
                            Select Case .Version.Build.ToString & .ServicePack.Trim
                                Case "2222A"
                                    SendError("RePro não roda em Windows 98SE")
                                Case Else
                                    SendError("RePro não roda em Windows 98")
                            End Select
                        Case 90
                            SendError("RePro não roda em Windows Me")
                    End Select
                Case PlatformID.Win32NT
                    Select Case .Version.Major
                        Case 3
                            SendError("RePro não roda em Windows NT 3.51")
                        Case 4
                            SendError("RePro não roda em Windows NT 4.0")
                        ' Major versions 5 and 6 return normally whatever the minor version.
                        Case 5
                            Select Case .Version.Minor
                                Case 0
                                    Exit Sub
                                Case 1
                                    Exit Sub
                                Case 2
                                    Exit Sub
                            End Select
                            Exit Sub
                        Case 6
                            Exit Sub
                    End Select
            End Select

        End With
        End
    End Sub

End Module
