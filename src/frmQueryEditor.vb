' A query editor form that runs SQL against the SQLite database named by
' modDeclaracoes.strMyDBString. On load it copies SQLQuery into the ScintillaNet editor, lists the
' tables from sqlite_master and styles both grids. F5 runs the selected text, or all the text when
' nothing is selected, after {@name} placeholders are replaced with values from the variaveis
' table. Statements whose first word is SELECT fill the result grid; others go through
' mySQLite.Execute, which reports the affected row count. Closing the form writes the editor text
' into the ReturnTO control when one is set.
Imports System.Data.SQLite

Public Class frmQueryEditor
    ''' <summary>
    ''' Set before the form loads to seed the editor; after each run it holds the text with its
    ''' placeholders replaced.
    ''' </summary>
    Dim strQuery As String
    ''' <summary>
    ''' May be Nothing, in which case closing the form writes nothing back.
    ''' </summary>
    Dim objToReturn As Control

    Public Property SQLQuery() As String
        Get
            Return strQuery
        End Get
        Set(ByVal value As String)
            strQuery = value
        End Set
    End Property
    Public Property ReturnTO() As Control
        Get
            Return objToReturn
        End Get
        Set(ByVal value As Control)
            objToReturn = value
        End Set
    End Property

    ''' <summary>
    ''' Errors are reported through SendError and not rethrown, so callers such as ExecutaQuery and
    ''' LoadTables never see them.
    ''' </summary>
    Private Sub ExecutaQueryNet(ByVal myGrid As MivirexGridView, ByVal myQuery As String)
        Application.DoEvents()

        Dim cn As New SQLiteConnection
        Dim da As New SQLiteDataAdapter

        'Abre Banco de Dados
        Dim cm As New SQLiteCommand
        Dim dr As Data.SQLite.SQLiteDataReader

        'Tabela
        Dim ds As DataSet = New DataSet

        Try
            cn.ConnectionString = modDeclaracoes.strMyDBString
            cn.Open()

            cm.Connection = cn
            cm.CommandText = myQuery

            ' Running the statement once through a reader means an invalid query throws here,
            ' before the grid's data source is replaced.
            dr = cm.ExecuteReader
            dr.Close()
            da = New SQLiteDataAdapter(myQuery, cn)
            ds = New DataSet(CStr(0))
            ' FillSchema runs before Fill so the table named "0" takes its column types and keys
            ' from the source.
            da.FillSchema(ds, SchemaType.Source, CStr(0))
            da.Fill(ds, CStr(0))

            With myGrid
                'Opções 
                .MultiSelect = False
                .VirtualMode = True
                'Coloca Datasource
                .DataSource = ds.Tables(0)
                'Acerta tamanho
                Dim zCol As Integer
                ' DataSource was bound just above, so Columns already matches the query's result
                ' columns.
                For zCol = 0 To .Columns.Count - 1
                    .Columns(zCol).ReadOnly = True
                    .Columns(zCol).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                Next
            End With

            cn.Close()

            tabQuery.SelectedIndex = 0

        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' This close covers the failure path, where the Close inside Try was never reached.
            cn.Close()
            cn = Nothing
        End Try

    End Sub
    Private Sub txtSQL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSQL.KeyDown

        If e.KeyCode = Windows.Forms.Keys.F5 Then
            ExecutaQuery()
        End If

    End Sub
    ''' <summary>
    ''' A selection takes priority. For example, with "SELECT * FROM a" followed by a selected
    ''' "DELETE FROM b", only the DELETE runs.
    ''' </summary>
    Private Sub ExecutaQuery()
        Try

            Dim arrPalavras() As String
            Dim strSQLExec As String = ""

            'Texto a ser considerado
            If Not IsEmpty(txtSQL.Selection.Text.Trim) Then
                strSQLExec = txtSQL.Selection.Text.Trim
            Else
                strSQLExec = txtSQL.Text.Trim
            End If

            'Troca variáveis
            SQLQuery = TrataSQL(strSQLExec)


            ' The first word comes from the text before substitution and is split on spaces only.
            ' "select x" matches after ToUpper, but "SELECT" followed by a line break gives a
            ' different first word and goes to ExecutaCommando.
            arrPalavras = Split(strSQLExec)
            Select Case arrPalavras(0).ToUpper
                Case "SELECT"
                    ExecutaQueryNet(dgvResultado, SQLQuery)
                Case Else
                    ExecutaCommando()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        Finally
            txtSQL.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Only SQLiteException is handled here. Other exceptions reach the MsgBox in ExecutaQuery, and
    ''' the Finally block still switches to the message tab.
    ''' </summary>
    Private Sub ExecutaCommando()
        Dim Commando As String = SQLQuery
        Dim RetAfetado As Integer

        Try
            mySQLite.Execute(Commando)
            RetAfetado = mySQLite.RowsAffected
            dgvResultado.DataSource = Nothing
            stbRecordText.Text = CStr(RetAfetado) & " registros afetados."
            txtMensagem.Text = "Comando executado com sucesso!" & vbCrLf & StrDup(30, "-") & vbCrLf & Commando
        Catch ex As SQLiteException
            txtMensagem.Text = "Comando não foi executado e gerou um erro!" & vbCrLf & StrDup(42, "-") & vbCrLf & ex.Message & vbCrLf & StrDup(42, "-") & vbCrLf & Commando
        Finally
            tabQuery.SelectedIndex = 1
            With txtMensagem
                ' A zero-length selection at position 0 leaves the caret at the top, so the status
                ' line is visible.
                .SelectionStart = 0
                .SelectionLength = 0
            End With
        End Try

    End Sub
    Private Sub frmQueryEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If objToReturn Is Nothing Then
        Else
            ' This writes back the raw editor text, so {@name} placeholders are kept rather than
            ' their substituted values.
            objToReturn.Text = txtSQL.Text
        End If

        txtSQL.FindReplace.Window.Close()

    End Sub
    Private Sub frmQueryEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' SQLQuery must already be set when the form loads, or the editor starts empty.
        txtSQL.Text = SQLQuery
        LoadTables()
        MontaGrid(dgvResultado)
        MontaGrid(dgvTables)

    End Sub
    Private Sub MontaGrid(ByVal myGrid As MivirexGridView)
        Try
            With myGrid
                'Opções 
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .MultiSelect = False
            End With
        Catch ex As Exception
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub
    Private Sub LoadTables()
        Dim Query As String
        ' Only type='table' rows are listed, so views and indexes do not appear.
        Query = "SELECT name FROM sqlite_master WHERE type='table';"

        ExecutaQueryNet(dgvTables, Query)

    End Sub
    Private Sub dgvTables_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTables.CellDoubleClick

        ' A double-click on the header row gives RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        RetornaCreateTable(modFuncoes.LetBD(dgvTables.Rows(e.RowIndex).Cells(0).Value))

    End Sub
    Private Sub tbSQL_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbSQL.ItemClicked

        ' Enquanto este evento ocorrer, define
        ' a variável chamada Tag, que existe nos
        ' itens da barra de Tools
        Dim strTag As Object

        strTag = e.ClickedItem.Tag

        ' "SLF" toggles from the editor's current end-of-line state, while "SWS" relies on blnSWS,
        ' which starts False, so the first click shows whitespace.
        If strTag = "SLF" Then

            If txtSQL.EndOfLine.IsVisible Then
                txtSQL.EndOfLine.IsVisible = False
            Else
                txtSQL.EndOfLine.IsVisible = True
            End If

        ElseIf strTag = "SWS" Then

            If blnSWS Then
                txtSQL.Whitespace.Mode = ScintillaNet.WhitespaceMode.Invisible
                blnSWS = False
            Else
                txtSQL.Whitespace.Mode = ScintillaNet.WhitespaceMode.VisibleAlways
                blnSWS = True
            End If

        End If

    End Sub
    Dim blnSLF, blnSWS As Boolean
    
    Private Function TrataSQL(ByVal strSQLExec As String) As String
        TrataSQL = strSQLExec

        Try
            Dim ColName As String = ""
            Dim ColText As String = ""
            Dim resultado As DataTable
            resultado = mySQLite.QueryDataTable("SELECT nome_variavel, valor, descricao, tipo FROM variaveis ORDER BY nome_variavel ASC")
            If Not mySQLite.EOF Then
                For i As Integer = 0 To resultado.Rows.Count - 1
                    ColName = "{@" & modFuncoes.TrataNull(resultado.Rows(i).Item("nome_variavel"), TypeCode.String, "") & "}"
                    ColText = modFuncoes.TrataNull(resultado.Rows(i).Item("valor"), TypeCode.String, "")

                    'Verifica se existe
                    If InStr(strSQLExec, ColName) > 0 Then
                        TrataSQL = Replace(TrataSQL, ColName, My.Forms.frmQueryEditorVarStrings.ShowMe(ColName, ColText))
                    End If
                Next
            End If

        Catch ex As Exception
            ' After an error, the function returns whatever replacements were made before it.
            modFuncoes.SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Function
    ''' <summary>
    ''' The table name is passed as a parameter, and ExecuteScalar returns the stored CREATE
    ''' statement from the first matching row. Any error is swallowed, which leaves the message box
    ''' and tab unchanged.
    ''' </summary>
    Private Sub RetornaCreateTable(ByVal myTable As String)
        Dim connection As New SQLiteConnection()
        Dim cBDTabelas As String = "SELECT sql FROM sqlite_master WHERE tbl_name = @tbl_name AND type = 'table'"
        Dim Result As String = ""

        Try
            connection.ConnectionString = modDeclaracoes.strMyDBString
            connection.Open()

            Using cmd As New SQLiteCommand(cBDTabelas, connection)
                cmd.Parameters.AddWithValue("@tbl_name", myTable)

                txtMensagem.Text = CStr(cmd.ExecuteScalar())
            End Using

            tabQuery.SelectedIndex = 1

        Catch ex As Exception
        Finally
            connection.Close()
        End Try

    End Sub

End Class
