''' <summary>
''' A ToolStrip that forwards an item click only when the item's Tag appears in a comma-separated
''' permission list; clicks not allowed produce a message instead. BTEnable finds the first item
''' with a given Tag and sets its Enabled. ToolOrder calls BTEnable with a fixed on/off pattern
''' chosen by the tag just used. TipoToolBar only stores a value here.
''' </summary>
Public Class MivirexToolStrip
    Inherits System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' "{ALL}" lets every click through. Anything else is treated as a list of allowed tags.
    ''' </summary>
    Private BTPermissoes_ As String = "{ALL}"
    Private TipoToolStrip As TipoTool = TipoTool.DefaultTool

    Public Sub New()
        MyBase.New()
    End Sub


    Protected Overrides Sub OnLayoutCompleted(ByVal e As EventArgs)
        MyBase.OnLayoutCompleted(e)

    End Sub

    ''' <summary>
    ''' Scans items in order and changes only the first with a matching Tag, returning its resulting
    ''' Enabled. When no item matches, the loop ends and the function returns False, its default
    ''' value. A call with only a tag disables the item.
    ''' </summary>
    Public Function BTEnable(ByVal Tag As String, Optional ByVal Enable As Boolean = False) As Boolean
        Try
            Dim i As Integer
            For i = 0 To Me.Items.Count - 1
                If Me.Items(i).Tag = Tag Then
                    Me.Items(i).Enabled = Enable
                    Return Me.Items(i).Enabled
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Propriedades"
    Public Property BTPermissoes() As String
        Get
            Return BTPermissoes_
        End Get
        Set(ByVal Value As String)
            ' Stored upper-cased, so "in,gr" becomes "IN,GR".
            BTPermissoes_ = Value.ToUpper
        End Set
    End Property

    Public Property TipoToolBar() As TipoTool
        Get
            Return TipoToolStrip
        End Get
        Set(ByVal Value As TipoTool)
            TipoToolStrip = Value
        End Set
    End Property
#End Region

#Region "Homologação de Seguranca"
    Protected Overrides Sub OnItemClicked(ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Try
            Dim Permissao As New System.Collections.ArrayList
            ' Entries are used exactly as split, with any spaces kept.
            Dim PM() As String = BTPermissoes_.Split(",")
            Dim Achou As Boolean = False
            Dim i As Integer
            ' Only the first entry is checked for the wildcard. "IN,{ALL}" therefore still
            ' restricts clicks to listed tags.
            If PM(0) = "{ALL}" Then
                MyBase.OnItemClicked(e)
                Exit Sub
            End If
            Permissao.AddRange(PM)
            For i = 0 To Permissao.Count - 1
                ' The clicked item's Tag is compared with each entry until the first match.
                If e.ClickedItem.Tag = Permissao(i) Then
                    Achou = True
                    Exit For
                End If
            Next
            If Achou Then
                MyBase.OnItemClicked(e)
            Else
                ' Without a match the base handler is not called, so ItemClicked subscribers never
                ' see the click.
                MsgBox(e.ClickedItem.Tag & " : Acesso negado!", MsgBoxStyle.Information)
            End If

        Catch ex As Exception
            ' Exceptions raised here, including those from ItemClicked handlers run inside the
            ' base call, are shown in a message box.
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub
#End Region

#Region "Nova Funcao dos Botões"
    ''' <summary>
    ''' Applies an on/off pattern to the eight known tags based on the tag just used. For example,
    ''' "ED" turns GR, CA, EX, IM and SQL on and IN, ED and BU off. Tags with no matching item are
    ''' skipped silently by BTEnable.
    ''' </summary>
    Public Sub ToolOrder(ByVal Tag As String)
        Try
            With Me
                Select Case Tag
                    Case "IN"
                        .BTEnable("IN", False)
                        .BTEnable("GR", True)
                        ' Single-argument calls use the default False and so disable the item.
                        .BTEnable("ED")
                        .BTEnable("CA", True)
                        .BTEnable("EX")
                        .BTEnable("BU", False)
                        .BTEnable("IM", True)
                        .BTEnable("SQL", True)
                    ' These three tags share one pattern: IN, ED and BU on, all others off.
                    Case "GR", "CA", "EX"
                        .BTEnable("IN", True)
                        .BTEnable("GR", False)
                        .BTEnable("ED", True)
                        .BTEnable("CA", False)
                        .BTEnable("EX", False)
                        .BTEnable("BU", True)
                        .BTEnable("IM", False)
                        .BTEnable("SQL", False)
                    Case "ED"
                        .BTEnable("IN", False)
                        .BTEnable("GR", True)
                        .BTEnable("ED", False)
                        .BTEnable("CA", True)
                        .BTEnable("EX", True)
                        .BTEnable("BU", False)
                        .BTEnable("IM", True)
                        .BTEnable("SQL", True)
                    Case "BU"
                        .BTEnable("IN", False)
                        .BTEnable("GR", False)
                        .BTEnable("ED", True)
                        .BTEnable("CA", True)
                        .BTEnable("EX", True)
                        .BTEnable("BU", False)
                        .BTEnable("IM", True)
                        .BTEnable("SQL", False)
                    ' "IM", "IMP" and "EXP" change nothing. Any tag not listed shows a message.
                    Case "IM", "IMP"
                    Case "EXP"
                    Case Else
                        MsgBox("Tag não definida: " & Tag, MsgBoxStyle.Exclamation)
                End Select
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
#End Region

#Region "Enumeradores"
    ''' <summary>
    ''' Values 0, 10 and 11 in hex. The class only stores the chosen value.
    ''' </summary>
    Public Enum TipoTool
        DefaultTool = &H0
        GridSimples = &HA
        GridComplexo = &HB
    End Enum
#End Region
End Class
