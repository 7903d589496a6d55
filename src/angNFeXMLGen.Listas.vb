' Shared lookup tables kept by angNFeXMLGen: web service URLs keyed by state code, environment and
' service name; named triggers that each hold SQL text for different processing events; a field
' descriptor record; and read-only access to a shared debug list. Each table is a shared array
' plus a shared count. Callers fill the shared fields of the nested Add class and call SaveMe to
' append a row, and Clear empties the table. Trigger lookup takes two steps: Search.Item records
' the index of the first matching name, then Search's properties read that record. All of this
' state is process-wide, so one lookup's result is seen by every caller until the next one.
#Region " Imports "

Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Web.Services
Imports System.Web.Services.Description
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.XPath.XPathNavigator
Imports System.Data.SqlTypes
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb.OleDbCommand
Imports System.Data.OleDb.OleDbDataAdapter
Imports System.Data.OleDb.OleDbDataReader
Imports System.Data.SqlClient


#End Region

#Region " angNFeXMLGen "

Partial Public Class angNFeXMLGen
    ''' <summary>
    ''' Gives one number to each SQL kind, in the same order as the strSQL and strSQLon* fields of a
    ''' trigger record.
    ''' </summary>
    Private Enum OnSQLTypes
        on_routines = 0
        on_create_error = 1
        on_sign_error = 2
        on_validate_error = 3
        on_send = 4
        on_send_error = 5
        on_receive = 6
        on_protocol_error = 7
    End Enum

    Public Structure trgNames
        Dim trgMain As Boolean
        Dim trgNFeDados As Boolean
        Dim trgNFeItens As Boolean
    End Structure


#Region "WebServices"
    Public Class WebServices

        Private Structure WsFields
            Dim cUF As String
            Dim tpAmb As String
            Dim servico As String
            Dim URL As String
            Dim xUF As String
        End Structure

        ''' <summary>
        ''' Holds the number of saved rows, not the array's upper bound: after n saves the array has
        ''' n+1 slots with only 0..n-1 filled, which is why loops stop at intListUbound - 1.
        ''' </summary>
        Private Shared intListUbound As Integer
        Private Shared lstWebServices() As WsFields

        ''' <summary>
        ''' Returns the URL of the first row whose state code equals _cUFWS, environment equals
        ''' _tpAmb and service equals Servico. A miss returns "{URLNotFound}", and an exception is
        ''' reported through SendError and returned as a brace-wrapped string. Callers therefore
        ''' have to test for a brace-wrapped result rather than Nothing.
        ''' </summary>
        Public Shared Function Url(ByVal Servico As String) As String

            Try
                For I As Integer = 0 To intListUbound - 1
                    With lstWebServices(I)
                        If .cUF = _cUFWS And .tpAmb = _tpAmb And .servico = Servico Then
                            Return .URL
                        End If
                    End With
                Next
                Return "{URLNotFound}"
            Catch ex As Exception
                SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
                Return "{URLNotFound:Expecption:" & ex.Message & "}"
            End Try

        End Function

        ''' <summary>
        ''' Reverse lookup from state abbreviation to state code over the same rows; the first row
        ''' with that abbreviation supplies the code, and a miss returns "{GetCodUF}".
        ''' </summary>
        Public Shared Function GetCodUF(ByVal UF As String) As String

            Try
                For I As Integer = 0 To intListUbound - 1
                    With lstWebServices(I)
                        If .xUF = UF Then
                            Return .cUF
                        End If
                    End With
                Next
                Return "{GetCodUF}"
            Catch ex As Exception
                SendError(ex.Message, ex.StackTrace, blnSilentModeError, "", "", "")
                Return "{GetCodUF:NotFound:Expecption:" & ex.Message & "}"
            End Try

        End Function


        ''' <summary>
        ''' Leaves one empty slot at index 0 with a count of zero, so the next SaveMe writes slot 0.
        ''' </summary>
        Public Shared Sub Clear()
            intListUbound = 0
            ReDim lstWebServices(intListUbound)
        End Sub

        ''' <summary>
        ''' Staging area: set these shared fields, then call SaveMe to copy them into a new row.
        ''' </summary>
        Public Class Add

            ''' <summary>
            ''' These values persist between SaveMe calls, so any field not reassigned for the next
            ''' row carries the previous row's value.
            ''' </summary>
            Public Shared cUF As String
            Public Shared tpAmb As String
            Public Shared servico As String
            Public Shared URL As String
            Public Shared xUF As String

            Public Shared Sub SaveMe()
                ' Grows the array to count+1 slots and keeps existing rows. Example: after Clear
                ' the count is 0, SaveMe writes slot 0 and the count becomes 1; the next call
                ' resizes to indices 0..1 and writes slot 1.
                ReDim Preserve lstWebServices(intListUbound)

                With lstWebServices(intListUbound)
                    .cUF = cUF
                    .tpAmb = tpAmb
                    .servico = servico
                    .URL = URL
                    .xUF = xUF
                End With

                intListUbound += 1

            End Sub

        End Class

    End Class

#End Region

#Region "Triggers"
    Public Class Gatilhos

        ''' <summary>
        ''' Record stored for each trigger: ID, name, description, main SQL, embedding text and one
        ''' SQL string per event kind numbered in OnSQLTypes.
        ''' </summary>
        Private Structure TriggersFields
            Dim intID As Integer
            Dim strNome As String
            Dim strDesc As String
            Dim strSQL As String
            Dim strSQLonCreateError As String
            Dim strSQLonSignError As String
            Dim strSQLonValidateError As String
            Dim strSQLonSend As String
            Dim strSQLonSendError As String
            Dim strSQLonReceive As String
            Dim strEmbedding As String
            Dim strSQLonProtocolError As String
        End Structure


        ''' <summary>
        ''' Follows the same count convention as the web service list.
        ''' </summary>
        Private Shared intListUbound As Integer
        Private Shared lstTriggers() As TriggersFields

        Public Shared Sub Clear()
            'reset
            intListUbound = 0
            ReDim lstTriggers(0)
        End Sub


        ''' <summary>
        ''' Same staging pattern as WebServices.Add: fill the shared fields, then call SaveMe; any
        ''' field left unset keeps the previous trigger's value.
        ''' </summary>
        Public Class Add

            Public Shared intID As Integer
            Public Shared strNome As String
            Public Shared strDesc As String
            Public Shared strSQL As String
            Public Shared strSQLonCreateError As String
            Public Shared strSQLonSignError As String
            Public Shared strSQLonValidateError As String
            Public Shared strSQLonSend As String
            Public Shared strSQLonSendError As String
            Public Shared strSQLonReceive As String
            Public Shared strEmbedding As String
            Public Shared strSQLonProtocolError As String

            Public Shared Sub SaveMe()

                ' Appends one row in the same way as WebServices.Add.SaveMe.
                ReDim Preserve lstTriggers(intListUbound)

                With lstTriggers(intListUbound)
                    .intID = intID
                    .strNome = strNome
                    .strDesc = strDesc
                    .strSQL = strSQL
                    .strSQLonCreateError = strSQLonCreateError
                    .strSQLonSignError = strSQLonSignError
                    .strSQLonValidateError = strSQLonValidateError
                    .strSQLonSend = strSQLonSend
                    .strSQLonSendError = strSQLonSendError
                    .strSQLonReceive = strSQLonReceive
                    .strEmbedding = strEmbedding
                    .strSQLonProtocolError = strSQLonProtocolError
                End With
                intListUbound += 1

            End Sub

        End Class


        Public Class Search

            ''' <summary>
            ''' Index chosen by the last Item call, or -1. Every property below reads it, so Item
            ''' must run first, and its result stays in effect for all callers until the next Item
            ''' call.
            ''' </summary>
            Private Shared intItemFound As Integer

            ''' <summary>
            ''' Linear scan that stops at the first trigger whose name equals strTriggerName; later
            ''' rows with the same name are never reached.
            ''' </summary>
            Public Shared Sub Item(ByVal strTriggerName As String)

                intItemFound = -1
                For I As Integer = 0 To intListUbound - 1
                    If lstTriggers(I).strNome = strTriggerName Then
                        intItemFound = I
                        Exit Sub
                    End If
                Next
            End Sub

            Public Shared ReadOnly Property strNome() As String
                Get
                    ' A failed search gives "{NotFound}", which keeps it apart from a found
                    ' trigger whose field is empty or was never set.
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strNome
                End Get
            End Property

            Public Shared ReadOnly Property strDesc() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strDesc
                End Get
            End Property

            Public Shared ReadOnly Property strSQL() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQL
                End Get
            End Property

            Public Shared ReadOnly Property strEmbedding() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strEmbedding
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonCreateError() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonCreateError
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonSignError() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonSignError
                End Get
            End Property


            Public Shared ReadOnly Property strSQLonValidateError() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonValidateError
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonSend() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonSend
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonSendError() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonSendError
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonReceive() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonReceive
                End Get
            End Property

            Public Shared ReadOnly Property strSQLonProtocolError() As String
                Get
                    If intItemFound = -1 Then Return "{NotFound}" Else Return lstTriggers(intItemFound).strSQLonProtocolError
                End Get
            End Property


        End Class

    End Class

#End Region

#Region " CamposNFe "

    Partial Public Class CamposNFe

        ''' <summary>
        ''' Plain record with two integer keys and thirteen string attributes; it has no behavior of
        ''' its own.
        ''' </summary>
        Public Structure Campos
            Dim intItem As Integer
            Dim intIDTemplate As Integer
            Dim strTemplate As String
            Dim strID As String
            Dim strNome As String
            Dim strPath As String
            Dim strPai As String
            Dim strElem As String
            Dim strTipo As String
            Dim strOcor As String
            Dim strTam As String
            Dim strDec As String
            Dim strDefValue As String
            Dim strDesc As String
            Dim strObs As String
        End Structure

    End Class

#End Region

#Region " OnDebug "

    ''' <summary>
    ''' Reads fixed positions 0 to 5 of the shared lstOnDebug list, one position per property in the
    ''' order declared here.
    ''' </summary>
    Public Class OnDebug

        Public Shared ReadOnly Property Trigger() As Object
            Get
                ' An empty list gives "" for every property. The Count check is the only guard, so
                ' a non-empty list is read by position and must hold all six entries.
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(0)
            End Get
        End Property

        Public Shared ReadOnly Property CodErro() As Object
            Get
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(1)
            End Get
        End Property

        Public Shared ReadOnly Property Mensagem() As Object
            Get
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(2)
            End Get
        End Property

        Public Shared ReadOnly Property ExMensagem() As Object
            Get
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(3)
            End Get
        End Property

        Public Shared ReadOnly Property SQLPosGatilho() As Object
            Get
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(4)
            End Get
        End Property

        Public Shared ReadOnly Property CurrentXML() As Object
            Get
                If lstOnDebug.Count = 0 Then Return ""
                Return lstOnDebug(5)
            End Get
        End Property


    End Class

#End Region

End Class

#End Region
