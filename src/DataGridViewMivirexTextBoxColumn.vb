' Declares the column that owns DataGridViewMivirexTextBoxCell and holds the editing settings that
' cell reads. Its cells read these values only when editing begins. A change therefore reaches the
' next editor opened, not one already showing.
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Grid column whose cells edit through MivirexTextBoxEditingControl. The type, mask, length and
''' casing set here are copied to the editor every time one of its cells starts editing.
''' </summary>
Public Class DataGridViewMivirexTextBoxColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' The kind of input passed to the editor as TipoDados; this class only stores the value and
    ''' hands it on.
    ''' </summary>
    Public Enum DataType
        AlfanumericoComSimbolos
        AlfanumericoSemSimbolos
        Numerico
        Monetario
    End Enum

#Region "Declarações Privadas"
    Private TipoDados_ As DataType
    Private Mascara_ As String
    Private MaxLength_ As Short
    ''' <summary>
    ''' Starts as Upper, so the editor upper-cases typed text unless the column is set to another
    ''' casing.
    ''' </summary>
    Private CharacterCasing_ As CharacterCasing = CharacterCasing.Upper
#End Region

#Region "Propriedades Sobrescritas"
    Public Sub New()
        MyBase.New(New DataGridViewMivirexTextBoxCell)
    End Sub

    Public Overrides Property CellTemplate() As DataGridViewCell
        Get
            Return MyBase.CellTemplate
        End Get
        Set(ByVal value As DataGridViewCell)
            ' Nothing is accepted, and so is any subclass of DataGridViewMivirexTextBoxCell, since
            ' IsAssignableFrom accepts derived types.
            If Not value Is Nothing AndAlso Not GetType(DataGridViewMivirexTextBoxCell).IsAssignableFrom( _
                value.GetType) Then
                Throw New InvalidCastException("Must be a " & _
                    "DataGridViewMivirexTextBoxCell")
            End If
            MyBase.CellTemplate = value
        End Set
    End Property

    Public Property TipoDados() As DataType
        Get
            Return TipoDados_
        End Get
        Set(ByVal value As DataType)
            TipoDados_ = value
        End Set
    End Property

    Public Property Mascara() As String
        Get
            Return Mascara_
        End Get
        Set(ByVal Value As String)
            Mascara_ = Value
            ' A non-empty mask sets MaxLength to its trimmed length, e.g. " 99/99/9999 " gives 10.
            ' An empty mask leaves MaxLength unchanged, and setting MaxLength afterwards replaces
            ' the value the mask gave.
            If Value <> "" Then
                MaxLength_ = Value.Trim.Length
            End If
        End Set
    End Property

    ''' <summary>
    ''' Typed as String but stored in a Short, so assigned text is converted on set ("15" becomes
    ''' 15). Non-numeric or out-of-range text throws. The getter hands the number back as text.
    ''' </summary>
    Public Property MaxLength() As String
        Get
            Return MaxLength_
        End Get
        Set(ByVal Value As String)
            MaxLength_ = Value
        End Set
    End Property

    Public Property CharacterCasing() As System.Windows.Forms.CharacterCasing
        Get
            Return CharacterCasing_
        End Get
        Set(ByVal Value As System.Windows.Forms.CharacterCasing)
            CharacterCasing_ = Value
        End Set
    End Property

#End Region

End Class
