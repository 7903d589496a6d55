' Maintains the webservices table, which holds one URL for each combination of UF code,
' environment (tp_amb, 1 for production and 2 for homologation) and service name, and shows it in
' a grid joined to the ufs table. Toolbar clicks dispatch by item Tag to insert, save, edit,
' delete, cancel or import. Editar loads the selected grid row into the form and locks the three
' key combos, so a later save only changes the URL. Every database step goes through the shared
' mySQLite object, whose current result is reused between the query and the update. An XML import
' adds only key combinations the table does not already hold.
Option Explicit On
Imports ADODB.DataTypeEnum
Imports System

Public Class frmFerramentasWebServices
#Region "Load"
    Private Sub frmFerramentasWebServices_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The values "2" and "1" are what is stored in tp_amb and compared against it in every
        ' WHERE clause of this form.
        With Me.cmbNFeTpAmb
            .Clear()
            .Add("HOMOLOGAÇÃO", "2", "")
            .Add("PRODUÇÃO", "1", "")
        End With
        With Me.cmbNFeUF
            .Clear()
            .SQL = "SELECT descricao, cod_uf FROM ufs ORDER BY descricao ASC"
            .Reload()
        End With
        ' Each item's value is the exact service name stored in the servico column, so Editar's
        ' lookup through Buscar depends on these strings matching the database.
        With Me.cmbNFeServico
            .Clear()
            .Add("Inutilização de Numeração de NFe [NfeInutilizacao]", "NfeInutilizacao", "")
            .Add("Envio de Lote de NFe [NfeRecepcao]", "NfeRecepcao", "")
            .Add("Consulta Cadastro Contribuites [ConsultaCadastro]", "ConsultaCadastro", "")
            .Add("Cancelamento de NFe [NfeCancelamento]", "NfeCancelamento", "")
            .Add("Consulta de NFe Pela Chave [NfeConsultaNF]", "NfeConsultaNF", "")
            .Add("Consulta de Recibo de Envio de Lote de NFe [NfeRetRecepcao]", "NfeRetRecepcao", "")
            .Add("Consulta de Status do Serviço [NfeStatusServico]", "NfeStatusServico", "")
            .Add("Envio de Lote de Carta de Correção Eletrônica [NfeRecepcaoEvento]", "NfeRecepcaoEvento", "")
        End With
        ' MontaGrid must run before Cancelar, because Cancelar reloads the grid using the SQL set
        ' here.
        MontaGrid()
        Cancelar()
    End Sub
#End Region

#Region "Grid"
    Private Sub MontaGrid()
        With dgvResult
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .ConnectionString = strMyDBString
            .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapter
            ' The LEFT JOIN keeps webservices rows whose cod_uf has no match in ufs; those rows
            ' show an empty UF column. Editar reads cod_uf, tp_amb and servico from the current
            ' row by these field names.
            .SQL = "SELECT a.cod_uf, b.descricao, a.tp_amb, a.servico, a.url " & _
                   "FROM webservices a " & _
                   "LEFT JOIN ufs b ON b.cod_uf = a.cod_uf "
            .AddColumn("cod_uf", 10, False, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("UF", 75, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("Ambiente [1=Produção/2=Homologação]", 25, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("Serviço", 100, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("URL", 0, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
        End With
    End Sub
#End Region

#Region "ToolBar"
    Private Sub tbGridSimples_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbGridSimples.ItemClicked
        ' Tags other than the six listed are ignored.
        Select Case e.ClickedItem.Tag
            Case "CA"
                Cancelar()
            Case "IN"
                Inserir()
            Case "GR"
                Gravar()
            Case "ED"
                Editar()
            Case "EX"
                Excluir()
            Case "IDX"
                ImportarWS()
        End Select
    End Sub
#End Region

#Region "Atualizar Base de Dados"
#Region "Guarda Informações na base de dados - Tabela Aux."
    Private Sub GravarDados()
        Try
            '
            'webservices
            'cod_uf, tp_amb, servico, url

            mySQLite.Query("SELECT * FROM webservices WHERE cod_uf='" & Replace(CStr(Me.cmbNFeUF.Value), "'", "''") & "' " & _
                                                                "AND tp_amb=" & Me.cmbNFeTpAmb.Value & " " & _
                                                                "AND servico='" & Replace(CStr(Me.cmbNFeServico.Value), "'", "''") & "' ")
            ' With no match a new row gets the key fields. Otherwise the found row is kept and
            ' only its url is overwritten, so inserting a key that already exists updates its URL
            ' instead of adding a second row.
            If mySQLite.EOF = True Then
                mySQLite.AddNew()
                mySQLite.fields("cod_uf") = Me.cmbNFeUF.Value
                mySQLite.fields("tp_amb") = Me.cmbNFeTpAmb.Value
                mySQLite.fields("servico") = Me.cmbNFeServico.Value
            End If
            mySQLite.fields("url") = TrataNull(Me.txtURL.Text, TypeCode.String, "")
            mySQLite.Update()
        Catch ex As Exception
            ' The error is reported and not rethrown, so Gravar still goes on to Cancelar and the
            ' typed values are cleared even though nothing was saved.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub
#End Region
#End Region

#Region "ToolBar"
    Private Sub Inserir()
        tbGridSimples.ToolOrder("IN")
        gpbDados.Enabled = True
        ' Unlike Editar, insert mode leaves the key combos open so a new key can be chosen.
        Me.cmbNFeUF.Enabled = True
        Me.cmbNFeTpAmb.Enabled = True
        Me.cmbNFeServico.Enabled = True
        Me.cmbNFeUF.Focus()
    End Sub

    Private Sub Gravar()
        'Validações '
        If Me.cmbNFeTpAmb.Value().ToString().Trim() = String.Empty Then
            MsgBox("Selecione o tipo de ambiente!", MsgBoxStyle.Exclamation)
            Me.cmbNFeTpAmb.Select()
            Exit Sub
        End If
        If Me.cmbNFeUF.Value().ToString().Trim() = String.Empty Then
            MsgBox("Selecione uma UF ou SCAN!", MsgBoxStyle.Exclamation)
            Me.cmbNFeUF.Select()
            Exit Sub
        End If
        If Me.cmbNFeServico.Value().ToString().Trim() = String.Empty Then
            MsgBox("Selecione um serviço!", MsgBoxStyle.Exclamation)
            Me.cmbNFeServico.Select()
            Exit Sub
        End If
        If Me.txtURL.Text().ToString().Trim() = String.Empty Then
            MsgBox("Digite uma URL para o WebService válida!", MsgBoxStyle.Exclamation)
            Me.txtURL.Select()
            Exit Sub
        End If
        '
        Call GravarDados()
        Call Cancelar()
    End Sub

    Private Sub Cancelar()
        LimpaForm(Me)
        tbGridSimples.ToolOrder("CA")
        ' Reloads the grid so it shows any change made by a save, delete or import.
        dgvResult.Reload()
        gpbDados.Enabled = False
    End Sub

    Private Sub Editar()
        Try
            With Me.dgvResult
                ' The key comes from the selected grid row, and the same row is then read again
                ' from the table to fill the form.
                mySQLite.Query("SELECT * FROM webservices WHERE cod_uf='" & Replace(.CurrentRowCel("cod_uf"), "'", "''") & "' " & _
                                       "AND tp_amb=" & .CurrentRowCel("tp_amb") & " " & _
                                       "AND servico='" & Replace(.CurrentRowCel("servico"), "'", "''") & "' ")
            End With
            If mySQLite.EOF = False Then
                Me.cmbNFeUF.Buscar = TrataNull(mySQLite.fields("cod_uf"), TypeCode.String, "")
                Me.cmbNFeTpAmb.Buscar = TrataNull(mySQLite.fields("tp_amb"), TypeCode.Int16, "")
                Me.cmbNFeServico.Buscar = TrataNull(mySQLite.fields("servico"), TypeCode.String, "")
                Me.txtURL.Text = TrataNull(mySQLite.fields("url"), TypeCode.String, "")
                tbGridSimples.ToolOrder("ED")
                gpbDados.Enabled = True
                ' The key combos are locked so the save that follows finds this same row and
                ' changes only its url.
                Me.cmbNFeUF.Enabled = False
                Me.cmbNFeTpAmb.Enabled = False
                Me.cmbNFeServico.Enabled = False
                Me.txtURL.Select()
            Else
                MsgBox("WebService não consta na base de dados!", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub Excluir()
        '
        If MsgBox("Deseja realmente excluir este WebService?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        '
        Try

            ' The key is taken from the three combos, not from the grid selection, so it is the
            ' row last loaded by Editar or whatever the user has set in those combos.
            mySQLite.Execute("DELETE FROM webservices WHERE cod_uf='" & Replace(CStr(Me.cmbNFeUF.Value), "'", "''") & "' " & _
                                                                    "AND tp_amb=" & Me.cmbNFeTpAmb.Value & " " & _
                                                                    "AND servico='" & Replace(CStr(Me.cmbNFeServico.Value), "'", "''") & "' ")
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' Runs whether or not the delete failed. It resets the form and grid first, then
            ' passes the EX tag to the toolbar.
            Cancelar()
            tbGridSimples.ToolOrder("EX")
        End Try
    End Sub
#End Region

#Region "Importação"
    Private Sub ImportarWS()
        Dim oD As OpenFileDialog, iResult As System.Windows.Forms.DialogResult
        Try
            oD = New OpenFileDialog()
            With oD
                .Title = "Importar WebServices"
                .FileName = ""
                .Filter = "XML eXtensible Markup Language (*.xml)|*.xml"
                iResult = .ShowDialog()
                ' The file name is checked, not the dialog result. Cancelling leaves FileName
                ' empty, so nothing is imported.
                If .FileName.ToString().Trim() <> String.Empty Then
                    If System.IO.File.Exists(.FileName.ToString().Trim()) = True Then
                        Call Me.InserirWS(.FileName.ToString().Trim())
                    End If
                End If
            End With
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub InserirWS(ByVal Filepath As String)
        Dim Doc As System.Xml.XmlDocument
        Dim txtXML As String
        Dim s, cod_uf, servico, url As String
        Dim tp_amb As Int16
        Dim iGrupos, iItemsOnGrupos As Int32
        '
        Try
            Doc = New System.Xml.XmlDocument()
            ' With no resolver, LoadXml does not fetch external resources referenced by the
            ' document.
            Doc.XmlResolver = Nothing
            '
            txtXML = ""
            s = ""
            '
            If ValidaSchema("ImpWebservices", Filepath, txtXML) = False Then
                Exit Sub
            Else
                With Doc
                    .LoadXml(txtXML)
                    'Grupos '
                    For iGrupos = 0 To .SelectNodes("/webservices/grupo").Count - 1
                        For iItemsOnGrupos = 0 To .SelectNodes("/webservices/grupo[" & (iGrupos + 1) & "]/ws").Count - 1
                            '
                            cod_uf = .SelectNodes("/webservices/grupo[" & (iGrupos + 1) & "]/ws").Item(iItemsOnGrupos).Attributes.ItemOf("cod_uf").InnerText
                            ' A tp_amb attribute that is not a valid Int16 throws here. The import
                            ' stops at that element, and rows already inserted remain.
                            tp_amb = CShort(.SelectNodes("/webservices/grupo[" & (iGrupos + 1) & "]/ws").Item(iItemsOnGrupos).Attributes.ItemOf("tp_amb").InnerText)
                            servico = .SelectNodes("/webservices/grupo[" & (iGrupos + 1) & "]/ws").Item(iItemsOnGrupos).Attributes.ItemOf("servico").InnerText
                            url = .SelectNodes("/webservices/grupo[" & (iGrupos + 1) & "]/ws").Item(iItemsOnGrupos).Attributes.ItemOf("url").InnerText
                            '
                            mySQLite.Query("SELECT url FROM webservices WHERE cod_uf='" & Replace(cod_uf.Trim(), "'", "''") & "' " & _
                                                               "AND tp_amb=" & tp_amb & " " & _
                                                               "AND servico='" & Replace(servico.Trim(), "'", "''") & "'")
                            ' Only missing keys are inserted. A key that already exists keeps its
                            ' stored URL even if the file gives a different one.
                            If mySQLite.EOF = True Then
                                mySQLite.Execute("INSERT INTO webservices(cod_uf, tp_amb, servico, url) VALUES('" & Replace(cod_uf.Trim(), "'", "''") & "'," & tp_amb & ",'" & Replace(servico.Trim(), "'", "''") & "','" & Replace(url.Trim(), "'", "''") & "')")
                            End If
                        Next
                    Next
                End With
                ' The grid is reloaded only after a successful pass over all groups. A failure
                ' skips this reload.
                Call Me.dgvResult.Reload()
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            '
        End Try
    End Sub
#End Region

End Class
