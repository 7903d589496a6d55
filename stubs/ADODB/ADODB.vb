' Stand-in for ADO's ADODB library (COM, Windows only). Connection, Recordset, Command and Stream
' hand their work to ODBC (System.Data.Odbc): an ADO connection string is passed on without its
' Provider= part. Only the members RePro calls are here, with ADO's enum values.

Public Enum CursorTypeEnum
    adOpenUnspecified = -1
    adOpenForwardOnly = 0
    adOpenKeyset = 1
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
    adLockReadOnly = 1
    adLockPessimistic = 2
    adLockOptimistic = 3
    adLockBatchOptimistic = 4
End Enum

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum

Public Enum CommandTypeEnum
    adCmdUnspecified = -1
    adCmdText = 1
End Enum

Public Enum ExecuteOptionEnum
    adOptionUnspecified = -1
    adExecuteNoRecords = 128
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Enum StreamTypeEnum
    adTypeBinary = 1
    adTypeText = 2
End Enum

Public Enum DataTypeEnum
    adEmpty = 0
    adSmallInt = 2
    adInteger = 3
    adSingle = 4
    adDouble = 5
    adCurrency = 6
    adDate = 7
    adBoolean = 11
    adVariant = 12
    adDecimal = 14
    adTinyInt = 16
    adBigInt = 20
    adBinary = 128
    adChar = 129
    adWChar = 130
    adNumeric = 131
    adDBDate = 133
    adDBTime = 134
    adDBTimeStamp = 135
    adVarChar = 200
    adLongVarChar = 201
    adVarWChar = 202
    adLongVarWChar = 203
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Class Connection
    Public Property ConnectionString As String = ""
    ''' <summary>
    ''' Stored but never read. In ADO, adUseClient selects a client-side cursor; here every
    ''' Recordset is read whole into memory anyway.
    ''' </summary>
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Friend Odbc As OdbcConnection

    ''' <summary>
    ''' The ADO string without its Provider= part, as ODBC takes it.
    ''' </summary>
    Friend Shared Function OdbcString(ByVal ado As String) As String
        Return String.Join(";", ado.Split(";"c).Where(Function(p) Not p.Trim.StartsWith("Provider=", StringComparison.OrdinalIgnoreCase)))
    End Function

    Public Sub Open()
        Odbc = New OdbcConnection(OdbcString(ConnectionString))
        Odbc.Open()
    End Sub

    Public Sub Close()
        If Odbc IsNot Nothing Then Odbc.Close()
        Odbc = Nothing
    End Sub

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Odbc Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    ''' <summary>
    ''' Runs a statement that returns no rows; RecordsAffected receives the count.
    ''' </summary>
    Public Sub Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1)
        ' Returns nothing, where ADO's Connection.Execute returns a Recordset; Options is ignored.
        Using cmd As New OdbcCommand(CommandText, Odbc)
            RecordsAffected = cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

Public Class Field
    Private ReadOnly rs As Recordset
    Private ReadOnly index As Integer
    Friend Sub New(ByVal rs As Recordset, ByVal index As Integer)
        Me.rs = rs
        Me.index = index
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return rs.Table.Columns(index).ColumnName
        End Get
    End Property

    ''' <summary>
    ''' The value in the current row; DBNull for SQL NULL.
    ''' </summary>
    Public ReadOnly Property Value As Object
        Get
            If rs.EOF OrElse rs.BOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return rs.Table.Rows(rs.Position)(index)
        End Get
    End Property

    Public ReadOnly Property Type As DataTypeEnum
        Get
            ' Taken from the .NET type of the DataTable column rather than the provider's SQL type
            ' that ADO reports, so any text column gives adVarWChar.
            Select Case System.Type.GetTypeCode(rs.Table.Columns(index).DataType)
                Case TypeCode.Int16 : Return DataTypeEnum.adSmallInt
                Case TypeCode.Int32 : Return DataTypeEnum.adInteger
                Case TypeCode.Int64 : Return DataTypeEnum.adBigInt
                Case TypeCode.Byte, TypeCode.SByte : Return DataTypeEnum.adTinyInt
                Case TypeCode.Single : Return DataTypeEnum.adSingle
                Case TypeCode.Double : Return DataTypeEnum.adDouble
                Case TypeCode.Decimal : Return DataTypeEnum.adNumeric
                Case TypeCode.DateTime : Return DataTypeEnum.adDBTimeStamp
                Case TypeCode.Boolean : Return DataTypeEnum.adBoolean
                Case TypeCode.String, TypeCode.Char : Return DataTypeEnum.adVarWChar
                Case Else : Return DataTypeEnum.adVariant
            End Select
        End Get
    End Property
End Class

Public Class Fields
    Private ReadOnly rs As Recordset
    Friend Sub New(ByVal rs As Recordset)
        Me.rs = rs
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return rs.Table.Columns.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            Dim i As Integer = If(TypeOf Index Is String, rs.Table.Columns.IndexOf(CStr(Index)), CInt(Index))
            If i < 0 OrElse i >= Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
            Return New Field(rs, i)
        End Get
    End Property
End Class

''' <summary>
''' The rows of a query, read at Open and walked with MoveNext.
''' </summary>
Public Class Recordset
    Friend Table As DataTable
    Friend Position As Integer

    ''' <summary>
    ''' CursorType and LockType are ignored, and every row is fetched here at once.
    ''' </summary>
    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
        Table = New DataTable
        Using da As New OdbcDataAdapter(Source, ActiveConnection.Odbc)
            da.Fill(Table)
        End Using
        Position = 0
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return Position >= Table.Rows.Count
        End Get
    End Property

    Public ReadOnly Property BOF As Boolean
        Get
            Return Position < 0 OrElse Table.Rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            ' Always the row count, whereas ADO gives -1 for a forward-only cursor.
            Return Table.Rows.Count
        End Get
    End Property

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Position += 1
    End Sub

    Public Sub Close()
        Table = Nothing
    End Sub

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Table Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property
End Class

Public Class Parameter
    Public Property Name As String
    Public Property Type As DataTypeEnum
    Public Property Direction As ParameterDirectionEnum
    Public Property Size As Integer
    Public Property Value As Object
End Class

Public Class Parameters
    Friend ReadOnly Items As New List(Of Parameter)
    Public Sub Append(ByVal Item As Parameter)
        Items.Add(Item)
    End Sub
End Class

''' <summary>
''' A statement whose ? marks take the appended parameters in order.
''' </summary>
Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
    Public Property CommandText As String
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
        Return New Parameter With {.Name = Name, .Type = Type, .Direction = Direction, .Size = Size, .Value = Value}
    End Function

    Public Sub Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Parameters As Object = Nothing, Optional ByVal Options As Integer = -1)
        ' The Parameters argument, Options and CommandType are ignored, and nothing is returned,
        ' unlike ADO's Command.Execute. Parameters bind by position with each value's own type;
        ' their Type, Size and Direction go unused.
        Using cmd As New OdbcCommand(CommandText, ActiveConnection.Odbc)
            For Each p In Me.Parameters.Items
                cmd.Parameters.AddWithValue(p.Name, If(p.Value, DBNull.Value))
            Next
            RecordsAffected = cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>
''' What CreateObject("ADODB.Stream") makes: the text of a file, loaded by LoadFromFile.
''' </summary>
<Runtime.InteropServices.ProgId("ADODB.Stream")>
Public Class Stream
    Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeText
    Private strTexto As String = ""

    Public Sub LoadFromFile(ByVal FileName As String)
        ' Reads text with .NET's encoding detection, where ADO loads bytes into an opened Stream
        ' and ReadText decodes them by its Charset. Type is unused.
        strTexto = IO.File.ReadAllText(FileName)
    End Sub

    Public Sub Flush()
    End Sub

    ''' <summary>
    ''' The text loaded (all of it; NumChars is not used).
    ''' </summary>
    Public Function ReadText(Optional ByVal NumChars As Integer = -1) As String
        Return strTexto
    End Function
End Class
