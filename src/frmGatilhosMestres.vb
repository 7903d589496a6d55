Imports System.Data
Imports ADODB

Public Class frmGatilhosMestres

    Dim lstArrTriggers As New ArrayList

#Region "Controle Padrão de Botões no Cabeçalho"

    ''' <summary>
    ''' Order matters: clear the found names, reset the grid, run the query, then mark the matches.
    ''' </summary>
    Private Sub VerificaGatilhos()

        'PASSO VAI PASSANDO POR TODOS OS OS CAMPOS E VENDO SE A QUERY COM O NOME DO CAMPO DE GATILHO É UMA ACTION.

        lstArrTriggers.Clear()

        ' The grid is rebuilt first so every row goes back to the "no" image; otherwise marks from
        ' an earlier test would stay on entries the current query no longer returns.
        MontaGrid()

        'EXECUTA A QUERY PRINCIPAL, RETONA TODOS OS DADOS E VAI COMPARAR OS CAMPOS COM OS GATILHOS ENCONTRADOS NA TABELA, PARA INDICAR QUAIS ESTAO SENDO USADOS
        ExecutaQueryADO()

        MarcarGatilhoOK()

    End Sub

#End Region

#Region "Form - Eventos"

    Private Sub frmGatilhosMestres_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        CloseFindReplace(Me)

        'Como esta tabela fica aberta o sistema funcionando, e uma forma de identificar uma sessao, e com isso apago os registros que nao foram finalizados
        'ou seja os que ficaram presos na tabela por causa da queda de energia ou sair do programa abruptamente
        mySQLite.Execute("DELETE FROM gatilhos WHERE nome_gatilho IS NULL")

    End Sub

    Private Sub frmGatilhosMestres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MontaGrid()
        LerGatilho()
    End Sub

#End Region

#Region "Controle do Grid - Eventos"

    Private Sub MontaGrid()

        Try

            Dim strTipo As String = String.Empty

            'lista apenas as actions(que é a principal) e as escravas
            Dim dt As DataTable = mySQLite.QueryDataTable("SELECT nome_gatilho, descricao, tipo FROM gatilhos WHERE tipo IN ('esc','act') ORDER BY tipo DESC, nome_gatilho ASC")

            If Not mySQLite.EOF Then

                With grdvGatilhos

                    ' Cells can only be changed from code; the grid is a read-only view of the
                    ' entries.
                    .EditMode = DataGridViewEditMode.EditProgrammatically

                    .Rows.Clear()

                    For i As Integer = 0 To dt.Rows.Count - 1

                        Select Case dt.Rows(i)("tipo")
                            Case "act" : strTipo = "Ação"
                            Case "esc" : strTipo = "Escravo"
                            Case Else : strTipo = "Desconhecido"
                        End Select

                        .Rows.Add()

                        ' Names are shown in braces because the values in the query's "{trigger}"
                        ' column are compared as they stand with this text, so the query must
                        ' return them written as "{name}".
                        .Rows(.RowCount - 1).Cells("GatilhoNome").Value = "{" & dt.Rows(i)("nome_gatilho") & "}"
                        .Rows(.RowCount - 1).Cells("GatilhoOK").Value = MDIMain.imglstGrdvTriggers.Images("no")
                        .Rows(.RowCount - 1).Cells("GatilhoAtivo").Value = strTipo
                        .Rows(.RowCount - 1).Cells("GatilhoAcao").Value = dt.Rows(i)("descricao")

                    Next

                End With

            End If

        Catch ex As System.Exception
            SendError(ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub SalvarGatilho()

        Try
            ' Single quotes are doubled so a query containing string literals still fits inside
            ' this SQL literal. The trimmed text is what gets stored.
            mySQLite.Execute("UPDATE gatilhos SET consulta_sql='" & Replace(txtSQL.Text.Trim, "'", "''") & "' WHERE nome_gatilho='MainTrigger' AND tipo='sys'")
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub LerGatilho()

        Try
            txtSQL.Text = CType(mySQLite.ExecuteReturn("SELECT consulta_sql FROM gatilhos WHERE nome_gatilho='MainTrigger' AND tipo='sys'"), String)
            txtSQL.Update()
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace)
        End Try

    End Sub

#End Region

#Region "Controle da Rotina Principal"

    Private Sub ExecutaQueryADO()

        Try

            'EXECUTA A QUERY DO GATILHO PRINCIPAL

            Dim cnWCC As New ADODB.Connection
            Dim rsWCC As New ADODB.Recordset

            ' The text in the editor is run, not the saved query, so unsaved edits can be tested.
            Dim strSQLConsult As String = txtSQL.Text

            Dim indexFieldTrigger As Integer = -1

            cnWCC.ConnectionString = modDeclaracoes.strConnString
            Try
            cnWCC.Open()
            ' Forward-only, read-only cursor: the rows are read once, in order.
            rsWCC.Open(strSQLConsult, cnWCC, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If Not rsWCC.EOF Then

                'VER SE EXISTE ALGUM CAMPO DE GATILHO
                For i As Integer = 0 To rsWCC.Fields.Count - 1
                    ' If several columns carry this name, the last one is used; with none, the
                    ' rows are walked but nothing is collected and no entry is marked.
                    If rsWCC.Fields(i).Name = "{trigger}" Then
                        indexFieldTrigger = i
                    End If
                Next

                Do While Not rsWCC.EOF

                    'SE SIM VAI FAZENDO OS LACOS
                    If indexFieldTrigger >= 0 Then
                        AddTrigger(rsWCC.Fields(indexFieldTrigger).Value.ToString)
                    End If
                    rsWCC.MoveNext()

                Loop

            End If

            Finally
                If rsWCC.State <> ObjectStateEnum.adStateClosed Then rsWCC.Close()
                If cnWCC.State <> ObjectStateEnum.adStateClosed Then cnWCC.Close()
            End Try

        Catch ex As System.Exception
            SendError(ex.Message, ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps lstArrTriggers free of duplicates, so each name is marked once however many rows
    ''' return it.
    ''' </summary>
    Private Sub AddTrigger(ByVal strTriggerName As String)

        'Verifica se o Gatilho e um de action, caso sim le a lista de gatilhos da classe e verifica se ja foi adicionado um deles
        'serve para nao repeti-lo, e assim aproveitar melhor a memoria, caso nao existe adiciona lista de gatilhos

        Try

            Dim boolPass As Boolean = False

            With lstArrTriggers
                If .Count = 0 Then
                    lstArrTriggers.Add(strTriggerName)
                Else
                    For i As Integer = 0 To .Count - 1
                        If .Item(i).ToString = strTriggerName Then
                            boolPass = True
                            Exit For
                        End If
                    Next
                    If boolPass = False Then .Add(strTriggerName)
                End If
            End With

        Catch ex As System.Exception
            SendError(ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub MarcarGatilhoOK()

        'olha na lista de gatilhos que foram encontrados e marca na grid em qual foi achado
        With lstArrTriggers
            For i As Integer = 0 To .Count - 1
                For j As Integer = 0 To grdvGatilhos.Rows.Count - 1
                    If grdvGatilhos.Rows(j).Cells("GatilhoNome").Value = .Item(i).ToString Then
                        grdvGatilhos.Rows(j).Cells("GatilhoOK").Value = MDIMain.imglstGrdvTriggers.Images("ok")
                        ' Only the first grid row with this name is marked.
                        Exit For
                    End If
                Next
            Next
        End With

    End Sub

#End Region

    Private Sub tbDados_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbDados.ItemClicked

        ' These tags match the toolbar's BTPermissoes list "GR,SQL,TST".
        Select Case e.ClickedItem.Tag

            Case "SQL"
                SQL()

            Case "GR"
                Gravar()

            Case "TST"
                VerificaGatilhos()

        End Select

    End Sub
    Private Sub Gravar()

        ' A blank query is never saved.
        If txtSQL.Text.Trim = String.Empty Then

            MsgBox("Gatilho principal inválido", MsgBoxStyle.Exclamation)
            txtSQL.Select()

        Else
            SalvarGatilho()
        End If

    End Sub
    Private Sub SQL()

        Dim frm As New frmQueryEditor

        With frm

            .Text = "SQL - Gatilho Mestre"
            .ReturnTO = txtSQL
            .SQLQuery = txtSQL.Text.ToString
            .MdiParent = MDIMain
            .Icon = Me.Icon
            ' The editor opens as a non-modal MDI child, so this returns at once.
            .Show()

        End With

    End Sub

End Class
