Imports System.Data.OleDb
Imports System.Globalization
Imports System.Text.RegularExpressions

Public Class angDataBase

    'Declaracao de variaveis
    Private Shared _TableName As String
    Private Shared _SQL As String
    Private Shared _Fields As Integer
    ''' <summary>
    ''' Grows by one slot for each new field name added through Fields.SetValue; _Fields counts the
    ''' used slots. The constructor sets that count to zero without clearing the array, so later
    ''' SetValue calls overwrite the old slots from index 0.
    ''' </summary>
    Private Shared DBFields As FieldCollection() = Nothing
    ''' <summary>
    ''' The one connection used by every command; ConnOpen must run before Update, Insert, Delete or
    ''' DeleteAll.
    ''' </summary>
    Private Shared cnn As New OleDbConnection

    Public Sub New()
        _TableName = String.Empty
        _SQL = String.Empty
        _Fields = 0
    End Sub

    Private Structure FieldCollection

        'Declaro a estrutura interna da classe
        Public Name As String
        Public Value As String
        Public type As TypeCode

    End Structure

    Public Shared Property TableName() As String

        Get
            Return _TableName
        End Get
        Set(ByVal value As String)
            _TableName = value
        End Set

    End Property

    ''' <summary>
    ''' Holds a SELECT query whose WHERE clause identifies the target row. Update runs it to check
    ''' whether the row exists, and SQLUpdate and Delete reuse its condition text.
    ''' </summary>
    Public Shared Property Open() As String

        Get
            Return _SQL

        End Get

        Set(ByVal value As String)
            _SQL = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the Open query and builds an INSERT when it returns no rows, or an UPDATE when it does.
    ''' Errors are shown in a message box, not passed to the caller.
    ''' </summary>
    Public Shared Sub Update()

        Try

            Dim command As New OleDbCommand
            Dim SQL As String = ""
            command = cnn.CreateCommand
            command.CommandText = _SQL
            Dim leitor As OleDbDataReader = command.ExecuteReader
            Dim temLinhas As Boolean = leitor.HasRows
            ' The reader is closed before the next command runs on the same shared connection.
            leitor.Close()
            If temLinhas = False Then
                SQL = SQLInsert()
            Else
                SQL = SQLUpdate()
            End If
            command = Nothing

            command = cnn.CreateCommand
            command.CommandText = SQL
            command.ExecuteNonQuery()
            command = Nothing



        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
    Public Shared Sub Insert()

        Dim SQL As String = ""
        Try
            SQL = SQLInsert.ToString

            Dim command As New OleDbCommand
            command = cnn.CreateCommand
            command.CommandText = SQL
            command.ExecuteNonQuery()
            command = Nothing

        Catch ex As Exception
            ' The generated SQL text is appended to the error message, so a malformed statement
            ' can be seen.
            MsgBox(ex.Message & vbNewLine & SQL, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the column list and the value list in the same loop, each starting with a comma that
    ''' Substring(1) removes. Example: Name (String) set to O'Neil and Age (Int32) set to 30 give
    ''' INSERT INTO T([Name],[Age]) VALUES('O''Neil',30).
    ''' </summary>
    Private Shared Function SQLInsert() As String
        Try
            Dim sql As String = "", valor As String = ""
            'Criando meta dados
            For I As Integer = 0 To _Fields - 1
                With DBFields(I)
                    sql &= ",[" & .Name & "]"
                    Select Case .type
                        Case TypeCode.Char, TypeCode.String
                            valor &= ",'" & Replace(.Value, "'", "''") & "'"
                        Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                            valor &= "," & SQLNumber(.Value) & ""
                        Case TypeCode.DateTime
                            valor &= ",'" & Replace(.Value, "'", "''") & "'"
                    End Select
                End With
            Next
            If sql.Trim <> String.Empty Then
                Return "INSERT INTO " & _TableName & "(" & sql.Substring(1) & ") VALUES(" & (valor.Substring(1) & ")")
            Else
                ' With no fields set, the statement would be empty, so an exception is thrown
                ' instead and rethrown to Insert or Update.
                Throw New InvalidOperationException("{Fields.NotFound}")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    Private Shared Function SQLUpdate() As String
        Try
            Dim sql As String = ""
            ' Splits the Open query at the W of the first whole word WHERE, in any case, into at
            ' most two parts; the lookahead leaves HERE in the second part. For SELECT * FROM T
            ' WHERE Id=5, part 1 is HERE Id=5, and Substring(4) leaves " Id=5". If the query has
            ' no WHERE, _array(1) does not exist and the access throws.
            Dim _array As Array = New Regex("\bW(?=HERE\b)", RegexOptions.IgnoreCase).Split(_SQL, 2)
            'Criando meta dados
            For I As Integer = 0 To _Fields - 1
                With DBFields(I)
                    ' Each pair starts with ", "; Substring(1) later drops only the comma, which
                    ' leaves a leading space before the first column.
                    sql = sql & ", [" & .Name & "]"
                    Select Case .type
                        Case TypeCode.Char, TypeCode.String
                            sql = sql & "='" & Replace(.Value, "'", "''") & "'"

                        Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal

                            sql = sql & "=" & SQLNumber(.Value) & ""
                        Case TypeCode.DateTime
                            sql = sql & "='" & Replace(.Value, "'", "''") & "'"
                    End Select
                End With
            Next
            If sql.Trim <> String.Empty Then
                Return "UPDATE " & _TableName & " SET " & (sql.Substring(1) & " WHERE " & _array(1).ToString.Substring(4))
            Else
                Throw New InvalidOperationException("{Fields.NotFound}")
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' Expects a comma as the decimal mark and dots as thousands separators. For 1.234,56, the dots
    ''' are removed and the comma becomes a point, giving 1234.56, which is parsed and written back
    ''' with a point.
    ''' </summary>
    Private Shared Function SQLNumber(ByVal value As String) As String
        Dim numero As Decimal = Decimal.Parse(value.Replace(".", "").Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture)
        Return numero.ToString(CultureInfo.InvariantCulture)
    End Function
    Public Shared Sub DeleteAll()
        Try
            Dim command As New OleDbCommand
            command = cnn.CreateCommand
            ' Removes every row of the current table, with no condition.
            command.CommandText = "DELETE FROM " & _TableName & ";"
            command.ExecuteNonQuery()
            command = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Public Shared Sub Delete()
        Try
            Dim command As New OleDbCommand
            ' Uses the same WHERE split as SQLUpdate, so the Open query decides which rows are
            ' deleted.
            Dim _array As Array = New Regex("\bW(?=HERE\b)", RegexOptions.IgnoreCase).Split(_SQL, 2)
            command = cnn.CreateCommand
            command.CommandText = "DELETE FROM " & _TableName & " WHERE " & _array(1).ToString.Substring(4)
            command.ExecuteNonQuery()
            command = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Public Class Fields
        Public Shared ReadOnly Property Count() As Integer

            Get
                Return _Fields
            End Get
        End Property
        ''' <summary>
        ''' Overwrites the value of an existing field with the same name, or appends a new field
        ''' otherwise. On overwrite, the type given in the first call for that name is kept.
        ''' </summary>
        Public Shared Sub SetValue(ByVal Nome As String, ByVal Tipo As TypeCode, ByVal Valor As Object)
            Try
                Dim s As Boolean = True
                If _Fields > 0 Then
                    For I As Integer = 0 To _Fields - 1
                        With DBFields(I)
                            If Nome = .Name Then
                                .Value = Valor
                                s = False
                            End If
                        End With
                    Next
                End If
                If s Then
                    ReDim Preserve DBFields(_Fields)
                    With DBFields(_Fields)
                        .Name = Nome
                        .type = Tipo
                        .Value = Valor
                    End With
                    _Fields += 1
                End If


            Catch ex As Exception
                Throw
            End Try
        End Sub
        Public Shared Function GetValue(ByVal Nome As String) As Object
            Try
                ' If an exception is raised during the search, the Catch returns Nothing, the same
                ' result as when no name matches.
                For I As Integer = 0 To _Fields
                    With DBFields(I)
                        If Nome = .Name Then
                            Return .Value
                        End If
                    End With
                Next
                Return Nothing
            Catch ex As Exception

                Return Nothing
            End Try
        End Function
    End Class

    Public Shared Sub ConnOpen()
        ' Closing first lets ConnOpen be called again with a new connection string.
        ' OleDbConnection.Close is a no-op on a connection that is already closed.
        If cnn IsNot Nothing Then
            cnn.Close()
        End If
        cnn.ConnectionString = strMyDBString
        cnn.Open()
    End Sub
    Public Shared Sub ConnClose()
        cnn.Close()
    End Sub
End Class
