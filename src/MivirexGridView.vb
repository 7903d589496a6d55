Imports System.Data.SQLite

''' <summary>
''' Grid filled from a SQL query on a SQLite database. Columns are declared with AddColumn, in the
''' order of the query's fields; Item(row, col) and CurrentRowCel read cell values.
''' </summary>
Public Class MivirexGridView
    Inherits DataGridView

    Public Enum EnumTypeConection
        NoData
        SQLiteDataAdapter
        SQLiteDataAdapterRW
    End Enum

    Public Enum ColumnType
        Texto
    End Enum

    Public Enum DataType
        SemTipoDefinido
    End Enum

    Public Property TypeConnection As EnumTypeConection = EnumTypeConection.NoData
    Public Property ConnectionString As String
    Public Property SQL As String
    Public Property IsBusy As Boolean
    Public Property SelectOnReaload As Boolean = True

    ''' <summary>
    ''' Field names of the last query, by column position.
    ''' </summary>
    Private lstCampos As New List(Of String)
    Private strSelColuna As String
    Private strSelSim, strSelNao As String

    ''' <summary>
    ''' The header is also the column's Name. A width of 0 lets the column fill the free space.
    ''' </summary>
    Public Sub AddColumn(ByVal Header As String, ByVal Width As Integer, Optional ByVal Visible As Boolean = True, Optional ByVal Alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft, Optional ByVal Mascara As String = "", Optional ByVal [ReadOnly] As Boolean = False, Optional ByVal MaxLength As Integer = 0, Optional ByVal Tipo As ColumnType = ColumnType.Texto, Optional ByVal TipoDados As DataType = DataType.SemTipoDefinido, Optional ByVal Casing As CharacterCasing = CharacterCasing.Normal)
        Dim col As New DataGridViewMivirexTextBoxColumn
        With col
            .Name = Header
            .HeaderText = Header
            .Visible = Visible
            .DefaultCellStyle.Alignment = Alignment
            .Mascara = Mascara
            .ReadOnly = [ReadOnly]
            If MaxLength > 0 Then .MaxLength = MaxLength
            .CharacterCasing = Casing
            If Width > 0 Then .Width = Width Else .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        Columns.Add(col)
    End Sub

    ''' <summary>
    ''' True makes the last visible column take the free width.
    ''' </summary>
    Public Sub FillColumns(ByVal Preencher As Boolean)
        Dim col As DataGridViewColumn = Columns.GetLastColumn(DataGridViewElementStates.Visible, DataGridViewElementStates.None)
        If col IsNot Nothing AndAlso Preencher Then col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    ''' <summary>
    ''' Runs SQL on ConnectionString and shows its rows; fields beyond the declared columns get
    ''' hidden columns. With NoData or no SQL the grid is only emptied.
    ''' </summary>
    Public Sub Reload()
        IsBusy = True
        Try
            Rows.Clear()
            If TypeConnection = EnumTypeConection.NoData OrElse String.IsNullOrEmpty(SQL) Then Exit Sub
            Dim dt As New DataTable
            Using cn As New SQLiteConnection(ConnectionString)
                cn.Open()
                Using da As New SQLiteDataAdapter(SQL, cn)
                    da.Fill(dt)
                End Using
            End Using
            lstCampos.Clear()
            For Each dc As DataColumn In dt.Columns
                lstCampos.Add(dc.ColumnName)
                If Columns.Count < lstCampos.Count Then AddColumn(dc.ColumnName, 50, False)
            Next
            For Each dr As DataRow In dt.Rows
                Rows.Add(dr.ItemArray)
            Next
        Finally
            IsBusy = False
        End Try
    End Sub

    Public Sub Clear()
        Rows.Clear()
    End Sub

    ''' <summary>
    ''' A click on the column toggles its cell between Sim and Nao.
    ''' </summary>
    Public Sub SelCell(ByVal Coluna As String, ByVal Sim As String, ByVal Nao As String)
        strSelColuna = Coluna
        strSelSim = Sim
        strSelNao = Nao
    End Sub

    Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellClick(e)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse Columns(e.ColumnIndex).Name <> strSelColuna Then Exit Sub
        With Rows(e.RowIndex).Cells(e.ColumnIndex)
            .Value = IIf(TrataNull(.Value, TypeCode.String) = strSelSim, strSelNao, strSelSim)
        End With
    End Sub

    ''' <summary>
    ''' The current row's value of a field of the query; Nothing for a field it does not have.
    ''' </summary>
    Public Function CurrentRowCel(ByVal Campo As String) As Object
        Dim i As Integer = lstCampos.IndexOf(Campo)
        If CurrentRow Is Nothing OrElse i < 0 Then Return Nothing
        Return CurrentRow.Cells(i).Value
    End Function

    ''' <summary>
    ''' The value of a cell, row first.
    ''' </summary>
    Default Public Shadows ReadOnly Property Item(ByVal Row As Integer, ByVal Col As Integer) As Object
        Get
            Return Rows(Row).Cells(Col).Value
        End Get
    End Property

End Class
