' Lets the user list, create, edit and delete the 'dyn' rows of the SQLite gatilhos table, each
' holding a name, a SQL script and a description. The grid shows those rows, and the toolbar's
' item Tags route clicks to the insert, edit, save, delete and cancel routines. The field
' intIdGatilho carries state between these routines: LerGatilho sets it from the selected row,
' GravarGatilho uses it to choose INSERT or UPDATE, Excluir uses it to pick the row to delete, and
' Cancelar resets it to zero. The form starts in the cancelled, read-only state.
Imports System.Data.SQLite

Public Class frmGatilhosDinamicos
    Private intIdGatilho As Integer

    ''' <summary>
    ''' Asks for confirmation when the SQL editor still holds text, and answering No cancels the
    ''' close.
    ''' </summary>
    Private Sub frmGatilhosDinamicos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsEmpty(txtSQL.Text) Then
            If MsgBox("O editor SQL contém scripts, deseja continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
        CloseFindReplace(Me)
        ' This runs on every close attempt, including one the prompt above cancelled.
        mySQLite.Execute("DELETE FROM gatilhos WHERE nome_gatilho IS NULL")
    End Sub

    Private Sub frmGatilhosDinamicos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MontaGrid()
        Cancelar()
    End Sub

    Private Sub MontaGrid()
        With grdvGatilhosDyn
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False

            .ConnectionString = strMyDBString
            .TypeConnection = MivirexGridView.EnumTypeConection.SQLiteDataAdapter
            ' Only 'dyn' rows are listed, sorted by name, and the columns added below follow the
            ' order of this SELECT.
            .SQL = "SELECT id_gatilho, nome_gatilho, descricao FROM gatilhos WHERE tipo='dyn' ORDER BY nome_gatilho ASC"


            .AddColumn("id", 10, False, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("Gatilho", 150, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)
            .AddColumn("Descrição", 350, True, DataGridViewContentAlignment.MiddleLeft, "", True, 0, MivirexGridView.ColumnType.Texto, MivirexGridView.DataType.SemTipoDefinido, CharacterCasing.Upper)

        End With
    End Sub

    Private Sub LerGatilho()
        Try
            ' Takes the id from the selected grid row, with NULL turned into the Int32 default,
            ' and keeps it in intIdGatilho for the later save or delete.
            intIdGatilho = CInt(TrataNull(grdvGatilhosDyn.CurrentRowCel("id_gatilho"), TypeCode.Int32, ""))
            mySQLite.Query("SELECT * FROM gatilhos WHERE id_gatilho=" & intIdGatilho & "")
            If Not mySQLite.EOF Then
                txtNomeGatilho.Text = CStr(TrataNull(mySQLite.Item("nome_gatilho"), TypeCode.String, ""))
                txtSQL.Text = CStr(TrataNull(mySQLite.Item("consulta_sql"), TypeCode.String, ""))
                txtDescricao.Text = CStr(TrataNull(mySQLite.Item("descricao"), TypeCode.String, ""))
                tbDados.ToolOrder("ED")
                Panel1.Enabled = True
                Panel2.Enabled = True
                ' The name is locked while editing because the UPDATE in GravarGatilho never
                ' writes nome_gatilho.
                txtNomeGatilho.Enabled = False
                txtDescricao.Select()
            End If

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub GravarGatilho()
        Try
            Dim strSQL As String = ""

            ' Zero means no row was loaded, because Cancelar sets it, so a new 'dyn' row is
            ' inserted; otherwise the loaded row is updated.
            If intIdGatilho = 0 Then
                ' Each text is trimmed and its single quotes are doubled so that it stays one SQL
                ' literal, e.g. O'Brien becomes 'O''Brien'.
                strSQL = "INSERT INTO gatilhos(nome_gatilho, tipo, consulta_sql, descricao) VALUES('" & Replace(CStr(txtNomeGatilho.Text.Trim), "'", "''") & "', 'dyn', '" & Replace(CStr(txtSQL.Text.Trim), "'", "''") & "', '" & Replace(CStr(txtDescricao.Text.Trim), "'", "''") & "')"
            Else
                strSQL = "UPDATE gatilhos SET consulta_sql='" & Replace(CStr(txtSQL.Text.Trim), "'", "''") & "', descricao='" & Replace(CStr(txtDescricao.Text.Trim), "'", "''") & "' WHERE id_gatilho=" & intIdGatilho & ""
            End If
            mySQLite.Execute(strSQL)
            ' This runs only after a successful save, so a failed save keeps the typed text.
            Cancelar()

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        End Try
    End Sub

    Private Sub tbDados_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbDados.ItemClicked
        ' Clicks are dispatched on the item's Tag string; IMP and EXP match but do nothing.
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
            Case "IMP"
            Case "EXP"
            Case "SQL"
                SQLEditor()
        End Select
    End Sub

    Private Sub SQLEditor()
        Dim frm As New frmQueryEditor
        With frm
            .Text = "SQL - " & Me.txtNomeGatilho.Text & " [Gatilho Dinâmico]"
            ' The query editor opens non-modally inside MDIMain with the current script, and
            ' ReturnTO gives it txtSQL as its target.
            .ReturnTO = CType(Me.txtSQL, ScintillaNet.Scintilla)
            .SQLQuery = CType(Me.txtSQL.Text, String)
            .MdiParent = MDIMain
            .Icon = Me.Icon
            .Show()
        End With
    End Sub

    Private Sub Excluir()
        Try
            ' Exit Sub inside the Try still runs the Finally block, so answering No also resets
            ' the form.
            If MsgBox("Deseja realmente excluir este gatilho?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

            mySQLite.Execute("DELETE FROM gatilhos WHERE id_gatilho=" & intIdGatilho & "")

        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
        Finally
            ' Runs after a successful delete, after a failure and after a No answer, zeroing the
            ' id and reloading the grid.
            Cancelar()
            tbDados.ToolOrder("EX")
        End Try
    End Sub

    Private Sub Inserir()
        Panel1.Enabled = True
        Panel2.Enabled = True
        txtNomeGatilho.Enabled = True
        tbDados.ToolOrder("IN")
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state: fields cleared, panels disabled and grid refreshed, with
    ''' intIdGatilho back to 0 so the next save inserts.
    ''' </summary>
    Private Sub Cancelar()
        LimpaForm(Me)
        txtNomeGatilho.Text = String.Empty
        txtNomeGatilho.Enabled = True
        grdvGatilhosDyn.Reload()
        tbDados.ToolOrder("CA")
        Panel1.Enabled = False
        Panel2.Enabled = False
        intIdGatilho = 0
        txtSQL.Text = ""
    End Sub

    Private Sub Gravar()
        ' The checks compare the raw text, so a name of only spaces passes here and is trimmed to
        ' an empty string before the INSERT.
        If txtNomeGatilho.Text = String.Empty Then
            MsgBox("Nome do gatilho não está preenchido!", MsgBoxStyle.Exclamation)
            txtNomeGatilho.Select()
            Exit Sub
        End If

        If txtSQL.Text = String.Empty Then
            MsgBox("Query do gatilho está em branco!", MsgBoxStyle.Exclamation)
            txtSQL.Select()
            Exit Sub
        End If

        Call GravarGatilho()
    End Sub

    Private Sub Editar()
        ' LerGatilho fills and enables the panels only when the selected row's id is found in the
        ' table.
        LerGatilho()
    End Sub
End Class
