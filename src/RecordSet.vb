' Wraps one SQLite connection in a record-set object. Query loads a SELECT into a DataSet and
' copies each column's schema and the first row's values into arrFields, which the indexed Field
' property reads and stages. After AddNew, Update inserts one row built from the staged fields;
' otherwise it writes those fields into every loaded row. Delete removes every loaded row, and
' both save through the adapter with a SQLiteCommandBuilder derived from the last SELECT. Execute
' and ExecuteReturn run separate statements with positional parameters. Open must come first, and
' Query must run before Field, Update and Delete, because those work on the state Query leaves
' behind.
Imports System.Data.SQLite
Imports ADODB
Imports System.ComponentModel

Public Class clsRecordSet
    Public Class RecordSet

        Private myConnection As SQLiteConnection = New SQLiteConnection
        Private myDA As SQLiteDataAdapter = New SQLiteDataAdapter
        Private myDS As System.Data.DataSet = New System.Data.DataSet
        Private myDT As System.Data.DataTable
        Private blnInsert As Boolean
        Private intRowsAffected As Integer
        Private blnCloned As Boolean
        Private intFields As Short
        ''' <summary>
        ''' Holds one Object array per column of the last Query: 0 name, 1 .NET type name, 2
        ''' auto-increment, 3 allows null, 4 unique, 5 assigned since loading, 6 current value.
        ''' Index 5 decides which values Update writes, and index 6 is what Field returns.
        ''' </summary>
        Private arrFields As ArrayList = New ArrayList()
        Public QueryString As String
        Public TableName As String
        Public WhereUsed As String
        Public CommandExecuted As String
        ''' <summary>
        ''' EOF and BOF are both True when the last Query or QueryDataTable returned no rows, and
        ''' both False otherwise; nothing here moves between rows.
        ''' </summary>
        Public EOF As Boolean
        Public BOF As Boolean

        Public ReadOnly Property RowsAffected() As Integer
            Get
                Return intRowsAffected
            End Get
        End Property

        ''' <summary>
        ''' As the default property, rs("nome") reads or stages a column value directly; both get
        ''' and set throw for a name not in the last Query.
        ''' </summary>
        Default Public Property Field(ByVal FieldName As String) As Object
            Get
                Field = GetFieldValue(FieldName)
            End Get
            Set(ByVal Value As Object)
                SetFieldValue(FieldName, Value)
            End Set
        End Property

        ''' <summary>
        ''' Item and fields are other names of Field.
        ''' </summary>
        Public Property Item(ByVal FieldName As String) As Object
            Get
                Return Field(FieldName)
            End Get
            Set(ByVal Value As Object)
                Field(FieldName) = Value
            End Set
        End Property

        Public Property fields(ByVal FieldName As String) As Object
            Get
                Return Field(FieldName)
            End Get
            Set(ByVal Value As Object)
                Field(FieldName) = Value
            End Set
        End Property

        Private Sub SetFieldValue(ByVal FieldName As String, ByVal Value As Object)

            Dim intCounter As Short
            Dim tmpValue As Object = String.Empty

            Call VerificaExistencia(FieldName)

            ' Converts the value to the column's loaded type before staging it. For example, the
            ' String "12" for an Int32 column is stored as Long 12, and CLng rounds "2.5" to 2.
            ' DBNull is stored as is, and a value that cannot convert throws.
            For intCounter = 0 To arrFields.Count - 1
                If arrFields(intCounter)(0) = FieldName Then
                    If Value Is System.DBNull.Value Then
                        tmpValue = Value
                    Else
                        Select Case arrFields(intCounter)(1)
                            Case "System.Int16", "System.Int32", "System.Int64", "System.UInt16", "System.UInt32", "System.UInt64"
                                tmpValue = CLng(Value)
                            Case "System.Single"
                                tmpValue = CSng(Value)
                            Case "System.Decimal"
                                tmpValue = CDec(Value)
                            Case "System.Double"
                                tmpValue = CDbl(Value)
                            Case "System.DateTime"
                                tmpValue = CDate(Value)
                            Case "System.String"
                                tmpValue = CStr(Value)
                            Case Else
                                tmpValue = Value
                        End Select
                    End If
                    ' Setting the assigned flag is what makes CommitInsert and CommitUpdate write
                    ' this field, and the flag stays set after they commit.
                    arrFields(intCounter)(5) = True
                    arrFields(intCounter)(6) = tmpValue
                    Exit Sub
                End If
            Next

        End Sub

        ''' <summary>
        ''' Before any assignment this returns the first loaded row's value, or DBNull when Query
        ''' returned no rows. After an assignment it returns the staged value, even before Update.
        ''' </summary>
        Private Function GetFieldValue(ByVal FieldName As String) As Object

            Dim intCounter As Short
            Dim tmpValue As Object = System.DBNull.Value

            Call VerificaExistencia(FieldName)

            For intCounter = 0 To arrFields.Count - 1
                If arrFields(intCounter)(0) = FieldName Then
                    tmpValue = arrFields(intCounter)(6)
                End If
            Next

            GetFieldValue = tmpValue

        End Function

        Private Sub VerificaExistencia(ByVal FieldName As String)

            Dim i As Short

            For i = 0 To arrFields.Count - 1
                If arrFields(i)(0) = FieldName Then Exit Sub
            Next

            ' Thrown as a plain Exception whose message names the table and field, e.g.
            ' [clientes.nome].
            Throw New Exception("Campo [" & TableName & "." & FieldName & "] não existe na tabela.")

        End Sub

        ''' <summary>
        ''' Runs a statement that returns no rows on the open connection and stores the affected
        ''' count in RowsAffected. SQLite errors are rethrown as a plain Exception carrying only the
        ''' message.
        ''' </summary>
        Public Sub Execute(ByVal Query As String, ByVal ParamArray Valores() As Object)

            Dim MyCommand As SQLiteCommand

            Try
                MyCommand = New SQLiteCommand(Query, myConnection)
                AddParametros(MyCommand, Valores)
                intRowsAffected = MyCommand.ExecuteNonQuery
            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            End Try

        End Sub

        ''' <summary>
        ''' Returns the first column of the first row, or Nothing when there is no row. Unlike
        ''' Execute, the rethrown message also includes the query text.
        ''' </summary>
        Public Function ExecuteReturn(ByVal Query As String, ByVal ParamArray Valores() As Object) As Object

            Dim MyCommand As SQLiteCommand

            Try
                MyCommand = New SQLiteCommand(Query, myConnection)
                AddParametros(MyCommand, Valores)
                ExecuteReturn = MyCommand.ExecuteScalar
            Catch ex As SQLiteException
                Throw New Exception(ex.Message & vbNewLine & Query)
            End Try

        End Function

        ''' <summary>
        ''' Values are bound to @p0, @p1... in order.
        ''' </summary>
        Private Sub AddParametros(ByVal MyCommand As SQLiteCommand, ByVal Valores() As Object)
            ' For example, Execute("UPDATE t SET a=@p0 WHERE id=@p1", 5, 7) binds 5 to @p0 and 7
            ' to @p1. With no extra arguments Valores is empty and nothing is bound.
            For i As Integer = 0 To Valores.Length - 1
                MyCommand.Parameters.AddWithValue("@p" & i, Valores(i))
            Next
        End Sub

        Public Sub Open(ByVal ConnectionString As String, ByVal Password As String)

            ' Close sets myConnection to Nothing, so this line recreates it and lets the same
            ' object open again after Close.
            If myConnection Is Nothing Then myConnection = New SQLiteConnection
            ' Only a Closed connection takes the new connection string and password. When it is
            ' already Open or Executing the call returns, so a second Open with other settings
            ' keeps the first ones; other states also leave it unopened.
            Select Case myConnection.State
                Case ConnectionState.Executing
                    Exit Sub
                Case ConnectionState.Open
                    Exit Sub
                Case ConnectionState.Closed
                    myConnection.ConnectionString = ConnectionString
                    myConnection.SetPassword(Password)
                    myConnection.Open()
            End Select


        End Sub

        Public Sub Query(ByVal Query As String)

            Try

                Dim intCounter As Short
                Dim objColumn As DataColumn
                Dim myName As String
                Dim myType As String
                Dim mySIsIdentity As Boolean
                Dim myIsNullable As Boolean
                Dim myIsUnique As Boolean
                Dim myIsAssigned As Boolean = False
                Dim myValue As Object = System.DBNull.Value

                ' Runs of spaces shrink to one so that the single-space Split in GetTableName and
                ' GetWhereUsed yields clean tokens. For example, "SELECT *  FROM   clientes WHERE
                ' id = 1" becomes "SELECT * FROM clientes WHERE id = 1", giving TableName clientes
                ' and WhereUsed " id = 1". Tabs and line breaks are left as they are.
                QueryString = Query.Replace("  ", " ")
                Do While QueryString.Contains("  ")
                    QueryString = QueryString.Replace("  ", " ")
                Loop
                TableName = GetTableName()
                WhereUsed = GetWhereUsed()
                myDA = New SQLiteDataAdapter(QueryString, myConnection)
                myDS = New System.Data.DataSet(TableName)
                ' Calling FillSchema before Fill brings in key, auto-increment, nullability and
                ' uniqueness from the source. The column loop below copies this information, and
                ' the command builder needs the key to build UPDATE and DELETE.
                myDA.FillSchema(myDS, SchemaType.Source, TableName)
                myDA.Fill(myDS, TableName)
                myDT = myDS.Tables(TableName)
                BOF = IIf(myDT.Rows.Count > 0, False, True)
                EOF = IIf(myDT.Rows.Count > 0, False, True)
                ' Drops the previous query's fields here, along with any values staged on them.
                arrFields.Clear()

                For Each objColumn In myDT.Columns
                    myName = objColumn.ColumnName
                    myType = objColumn.DataType.ToString
                    mySIsIdentity = objColumn.AutoIncrement
                    myIsNullable = objColumn.AllowDBNull
                    myIsUnique = objColumn.Unique
                    myIsAssigned = False
                    myValue = System.DBNull.Value
                    ' Only row 0 supplies field values; later rows stay in myDT and are reached
                    ' only by CommitUpdate and Delete.
                    If myDT.Rows.Count > 0 Then If Not myDT.Rows(0)(myName) Is System.DBNull.Value Then myValue = myDT.Rows(0)(myName)
                    Dim arr() As Object = {myName, myType, mySIsIdentity, myIsNullable, myIsUnique, myIsAssigned, myValue}
                    arrFields.Add(arr)
                Next

            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            Finally

            End Try

        End Sub

        ''' <summary>
        ''' Returns the whole result as a DataTable named "0" without touching arrFields, TableName
        ''' or myDT. The query runs twice: once through a reader that is closed at once, then again
        ''' through the adapter.
        ''' </summary>
        Public Function QueryDataTable(ByVal Query As String) As DataTable

            Try
                Dim dr As SQLiteDataReader
                Dim tmpCommand As SQLiteCommand
                tmpCommand = New SQLiteCommand
                tmpCommand.Connection = myConnection
                tmpCommand.CommandText = Query
                dr = tmpCommand.ExecuteReader
                dr.Close()
                myDA = New SQLiteDataAdapter(Query, myConnection)
                ' Replaces myDS and myDA, while Update and Delete save myDS by TableName, so Query
                ' must run again before either of them.
                myDS = New System.Data.DataSet("0")
                myDA.FillSchema(myDS, SchemaType.Source, "0")
                myDA.Fill(myDS, "0")
                BOF = IIf(myDS.Tables(0).Rows.Count > 0, False, True)
                EOF = IIf(myDS.Tables(0).Rows.Count > 0, False, True)
                QueryDataTable = myDS.Tables(0)
            Catch ex As Exception
                Throw New Exception(ex.Message & vbNewLine & Query)
            End Try
        End Function

        ''' <summary>
        ''' Closes the connection and clears the fields, flags and query text so the object can be
        ''' opened again. RowsAffected and the loaded DataSet are left as they were.
        ''' </summary>
        Public Sub Close()

            If Not myConnection Is Nothing Then
                If Not myConnection.State = ConnectionState.Closed Then
                    myConnection.Close()
                End If
            End If

            myConnection = Nothing
            blnInsert = False
            arrFields.Clear()
            blnCloned = False
            QueryString = Nothing
            TableName = Nothing
            WhereUsed = Nothing
            BOF = False
            EOF = False

        End Sub

        Private Sub GetPrimaryKeys()

        End Sub

        Private Function GetTableName() As String

            Dim intCounter As Short
            Dim tmpSplit As String()

            ' Returns the token right after the first "from", matched without regard to case, or
            ' an empty string if there is none. For a join, only the first table name is taken.
            tmpSplit = Split(QueryString, " ")

            GetTableName = ""
            For intCounter = 0 To tmpSplit.Length - 1
                Select Case tmpSplit(intCounter).ToLower
                    Case "from"
                        GetTableName = tmpSplit(intCounter + 1).ToString
                        Exit Function
                End Select
            Next

        End Function

        Private Function GetWhereUsed() As String

            Dim intCounter As Short
            Dim tmpSplit As String()
            Dim Started As Boolean

            ' Collects the tokens after "where" up to "order" or "limit", each with a leading
            ' space. For example, "SELECT * FROM t WHERE a = 1 ORDER BY a" gives " a = 1". The
            ' "where" token itself is left out because Started is set only after the append check
            ' on the same pass.
            tmpSplit = Split(QueryString, " ")

            GetWhereUsed = ""
            For intCounter = 0 To tmpSplit.Length - 1
                If Started AndAlso tmpSplit(intCounter).ToLower <> "order" AndAlso tmpSplit(intCounter).ToLower <> "limit" Then GetWhereUsed = GetWhereUsed & " " & tmpSplit(intCounter)
                Select Case tmpSplit(intCounter).ToLower
                    Case "where"
                        Started = True
                    Case "order"
                        Exit Function
                    Case "limit"
                        Exit Function
                End Select
            Next

        End Function

        ''' <summary>
        ''' Only raises the insert flag; fields assigned through Field, including any left assigned
        ''' earlier, form the new row on the next Update.
        ''' </summary>
        Public Sub AddNew()

            'Iniciar o objeto para adicionar novo registro
            blnInsert = True

        End Sub

        ''' <summary>
        ''' With AddNew pending, this inserts one row from the staged fields and reloads the
        ''' auto-number. Otherwise it writes the staged fields to every loaded row. AddNew covers
        ''' this one Update only.
        ''' </summary>
        Public Sub Update()

            Try

                If blnInsert Then
                    ' Cleared before committing, so a failed insert does not leave the next Update
                    ' in insert mode.
                    blnInsert = False
                    CommitInsert()

                    ' Runs after the insert so that auto-increment fields read back the value
                    ' SQLite just assigned.
                    GetSequence()
                Else
                    ' Clone marks every field assigned, so a plain update would copy all of them
                    ' into every loaded row. It is refused until Close resets blnCloned.
                    If blnCloned Then
                        Throw New Exception("UPDATE não pode ser executado a partir de clone.")
                    End If
                    CommitUpdate()
                End If

            Catch ex As Exception
                ' Every error from either branch, including the clone refusal, is rethrown with
                ' CommandExecuted appended.
                Throw New Exception(ex.Message & vbNewLine & CommandExecuted)
            End Try

        End Sub

        Private Sub CommitInsert()

            Try

                Dim MyNewRow As DataRow
                Dim CmdBuilder As SQLiteCommandBuilder
                Dim intCounter As Integer

                'Cria um novo regsitro com base na estrutura da tabela
                MyNewRow = myDT.NewRow()
                'Preenche dados
                For intCounter = 0 To arrFields.Count - 1
                    'Valida se a coluna é identity
                    If arrFields(intCounter)(2) = True Then Continue For
                    ' Auto-increment columns are skipped so that SQLite assigns the key, and
                    ' unassigned columns keep the new row's defaults.
                    If arrFields(intCounter)(5) = True Then MyNewRow.Item(arrFields(intCounter)(0)) = arrFields(intCounter)(6)
                Next
                'Adiciona o novo registro à coleção
                myDT.Rows.Add(MyNewRow)
                'Gera os comando de acordo com a tabela
                CmdBuilder = New SQLiteCommandBuilder(myDA)
                'Chama o método para gravar a alteração
                myDA.Update(myDS, TableName)

            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            Finally

            End Try

        End Sub

        ''' <summary>
        ''' Writes the same staged values into every row the last Query loaded, and never writes
        ''' auto-increment columns. For example, if Query("SELECT * FROM t WHERE grupo = 2")
        ''' returned three rows, setting Field("ativo") = 0 and calling Update changes all three.
        ''' </summary>
        Private Sub CommitUpdate()

            Try

                Dim MyNewRow As DataRow
                Dim CmdBuilder As SQLiteCommandBuilder
                Dim intCounter1 As Integer
                Dim intCounter2 As Integer

                'Cria um novo regsitro com base na estrutura da tabela
                MyNewRow = myDT.NewRow()

                ' With no rows loaded, this loop does nothing and the adapter has nothing to save.
                For intCounter1 = 0 To myDT.Rows.Count - 1
                    myDT.Rows(intCounter1).BeginEdit()

                    'Preenche dados
                    For intCounter2 = 0 To arrFields.Count - 1
                        'Valida se a coluna é identity
                        If arrFields(intCounter2)(2) = False Then
                            If arrFields(intCounter2)(5) = True Then myDT.Rows(intCounter1).Item(arrFields(intCounter2)(0)) = arrFields(intCounter2)(6)
                        End If
                    Next

                    myDT.Rows(intCounter1).EndEdit()
                Next

                'Gera os comando de acordo com a tabela
                CmdBuilder = New SQLiteCommandBuilder(myDA)
                'Chama o método para gravar a alteração
                myDA.Update(myDS, TableName)

            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            Finally

            End Try

        End Sub

        ''' <summary>
        ''' Marks every row from the last Query as deleted and saves, so that query's WHERE decides
        ''' what is removed. arrFields keeps the old values afterwards.
        ''' </summary>
        Public Sub Delete()

            Try

                Dim MyNewRow As DataRow
                Dim CmdBuilder As SQLiteCommandBuilder
                Dim intCounter1 As Integer

                'Cria um novo regsitro com base na estrutura da tabela
                MyNewRow = myDT.NewRow()

                For intCounter1 = 0 To myDT.Rows.Count - 1
                    myDT.Rows(intCounter1).Delete()
                Next

                'Gera os comando de acordo com a tabela
                CmdBuilder = New SQLiteCommandBuilder(myDA)
                'Chama o método para gravar a alteração
                myDA.Update(myDS, TableName)

            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            Finally

            End Try

        End Sub

        ''' <summary>
        ''' Reads the AUTOINCREMENT counter for TableName and writes it into the value slot of every
        ''' auto-increment field. For example, a counter of 42 makes Field("id") return 42.
        ''' </summary>
        Private Sub GetSequence()

            Try

                Dim SQL As String
                Dim MyCommand As SQLiteDataAdapter
                Dim tmpDS As System.Data.DataSet
                Dim dt As DataTable
                Dim intCounter As Integer

                ' sqlite_sequence exists only once some table declares AUTOINCREMENT; when it is
                ' absent, ExecuteReturn gives Nothing and the fields stay as they were.
                If ExecuteReturn("SELECT name FROM sqlite_master WHERE type='table' AND name='sqlite_sequence'") Is Nothing Then Exit Sub
                SQL = "SELECT seq FROM sqlite_sequence WHERE name=@name"
                MyCommand = New SQLiteDataAdapter(SQL, myConnection)
                MyCommand.SelectCommand.Parameters.AddWithValue("@name", TableName)
                tmpDS = New System.Data.DataSet(TableName)
                MyCommand.FillSchema(tmpDS, SchemaType.Source, TableName)
                MyCommand.Fill(tmpDS, TableName)
                dt = tmpDS.Tables(TableName)
                ' A table with no row in sqlite_sequence, such as an INTEGER PRIMARY KEY without
                ' AUTOINCREMENT, leaves every field unchanged.
                For intCounter = 0 To arrFields.Count - 1
                    If arrFields(intCounter)(2) = True AndAlso dt.Rows.Count > 0 Then arrFields(intCounter)(6) = dt.Rows(0).Item("seq")
                Next

            Catch ex As SQLiteException
                Throw New Exception(ex.Message)
            Finally

            End Try


        End Sub

        ''' <summary>
        ''' Marks every field assigned, so AddNew followed by Update inserts a copy of the loaded
        ''' values, with auto-increment columns still left to SQLite. It also blocks plain Update
        ''' until Close.
        ''' </summary>
        Public Sub Clone()
            Dim intCounter As Short
            For intCounter = 0 To arrFields.Count - 1
                arrFields(intCounter)(5) = True
            Next
            blnCloned = True
        End Sub

        ''' <summary>
        ''' Unassigns one field so the next insert or update leaves that column out. An unknown name
        ''' is ignored silently, unlike in Field.
        ''' </summary>
        Public Sub Supress(ByVal FieldName As String)
            Dim intCounter As Short
            For intCounter = 0 To arrFields.Count - 1
                If arrFields(intCounter)(0) = FieldName Then
                    arrFields(intCounter)(5) = False
                    Exit Sub
                End If
            Next
        End Sub

        Public Sub CompactDatabase()
            Dim SQL As String = "VACUUM;"
            Try
            Catch ex As SQLiteException
                Throw New Exception(ex.Message & vbNewLine & SQL)
            End Try
        End Sub

    End Class
End Class
