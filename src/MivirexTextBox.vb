''' <summary>
''' A TextBox that filters keystrokes by a chosen data kind and reformats numeric and money text
''' with a display mask when focus leaves. Its background and font change as it gains focus or is
''' enabled or disabled. TipoDados drives both the key filter in OnKeyPress and the conversion in
''' AplicaDados. Mascara and MascaraPredefinida both set MascaraLostFocus_, the format string that
''' AplicaDados and Reset use. In single-line use, Enter, Up and Down become Tab or Shift+Tab so
''' focus moves between fields. ParentEnabled, set on focus and on parent enable changes, decides
''' whether leaving the box rewrites its text and color.
''' </summary>
Public Class MivirexTextBox
    Inherits System.Windows.Forms.TextBox

    'Propriedades Particulares
    Private TipoDados_ As DataType
    Private BGColorDisabled_ As System.Drawing.Color = Color.LemonChiffon
    Private BGColorOnFocus_ As System.Drawing.Color = Color.LightGray
    ''' <summary>
    ''' Read while the object is constructed, so it is the TextBox's initial back color. Later
    ''' BackColor changes leave it alone; only BGColorDefault updates it.
    ''' </summary>
    Private BGColorDefault_ As System.Drawing.Color = Me.BackColor
    Private Mascara_ As String
    Private MascaraPredefinida_ As DataPreMask
    ''' <summary>
    ''' The format string handed to Format on focus loss and in Reset. It is Protected so derived
    ''' controls can read or replace it.
    ''' </summary>
    Protected MascaraLostFocus_ As String
    Private EnterToTab_ As Boolean = True
    ''' <summary>
    ''' False until the box first gains focus or its parent's Enabled changes. A box that never had
    ''' focus is therefore not reformatted when focus leaves.
    ''' </summary>
    Private ParentEnabled As Boolean

    'Propriedades Públicas
    Public Property TipoDados() As DataType
        Get
            Return TipoDados_
        End Get
        Set(ByVal Value As DataType)
            TipoDados_ = Value
            ' Numeric and money kinds right-align; the two text kinds left-align.
            Select Case Value
                Case DataType.Numerico, DataType.Monetario
                    Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                Case Else
                    Me.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            End Select
        End Set
    End Property

    Public Property BGColorDefault() As System.Drawing.Color
        Get
            Return BGColorDefault_
        End Get
        Set(ByVal Value As System.Drawing.Color)
            BGColorDefault_ = Value
            Me.BackColor = Value
        End Set
    End Property

    Public Property BGColorDisabled() As System.Drawing.Color
        Get
            Return BGColorDisabled_
        End Get
        Set(ByVal Value As System.Drawing.Color)
            BGColorDisabled_ = Value
        End Set
    End Property

    Public Property BGColorOnFocus() As System.Drawing.Color
        Get
            Return BGColorOnFocus_
        End Get
        Set(ByVal Value As System.Drawing.Color)
            BGColorOnFocus_ = Value
        End Set
    End Property

    Public Property Mascara() As String
        Get
            Return Mascara_
        End Get
        Set(ByVal Value As String)
            Mascara_ = Value
            MascaraLostFocus_ = Value
            ' The lost-focus mask is replaced even when Value is empty. A non-empty mask also
            ' switches the preset to Pesonalizada and caps input at the mask's trimmed length:
            ' "#,##0.00" gives MaxLength 8.
            If Value <> "" Then
                MascaraPredefinida_ = DataPreMask.Pesonalizada
                Me.MaxLength = Value.Trim.Length
            End If
        End Set
    End Property

    Public Property MascaraPredefinida() As DataPreMask
        Get
            Return MascaraPredefinida_
        End Get
        Set(ByVal Value As DataPreMask)
            MascaraPredefinida_ = Value
            ' A fixed preset clears the custom mask. Choosing Pesonalizada reapplies whatever
            ' Mascara_ still holds.
            If Value <> DataPreMask.Pesonalizada Then Mascara_ = ""
            Select Case Value
                Case DataPreMask.Pesonalizada
                    MascaraLostFocus_ = Mascara_
                Case DataPreMask.Monetario2Dec
                    MascaraLostFocus_ = "#,##0.00"
                Case DataPreMask.Monetario4Dec
                    MascaraLostFocus_ = "#,##0.0000"
                ' Both integer presets use "#0", so 1234 shows as "1234", with no grouping.
                Case DataPreMask.InteiroCurto, DataPreMask.InteiroLongo
                    MascaraLostFocus_ = "#0"
            End Select
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Return Me.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            Me.ReadOnly = Value
        End Set
    End Property

    Public Property EnterToTab() As Boolean
        Get
            Return EnterToTab_
        End Get
        Set(ByVal Value As Boolean)
            EnterToTab_ = Value
        End Set
    End Property

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            e.Handled = False
            Select Case e.KeyChar
                ' Ctrl+A arrives as Chr(1) and is rewritten to Chr(27) before the base sees it.
                ' The select-all itself happens in OnKeyDown.
                Case Chr(1)
                    e.KeyChar = Chr(27)
                    e.Handled = False
                    MyBase.OnKeyPress(e)
                    Exit Sub

                ' Chr(3) and Chr(22) (Ctrl+C, Ctrl+V) bypass the type filter. Pasted text is
                ' therefore not checked by this handler.
                Case Chr(3), Chr(22)
                    e.Handled = False
                    MyBase.OnKeyPress(e)
                    Exit Sub

                ' When AcceptsReturn is off and EnterToTab_ is on, Enter becomes Tab and is marked
                ' handled. Otherwise Chr(13) falls through to the type filter, which rejects it
                ' for every kind except AlfanumericoComSimbolos.
                Case Chr(13)
                    If Not Me.AcceptsReturn And EnterToTab_ Then
                        SendKeys.Send("{TAB}")
                        e.Handled = True
                        MyBase.OnKeyPress(e)
                        Exit Sub
                    End If
            End Select
            ' Setting Handled drops the character. Backspace, Chr(8), is always let through so
            ' restricted boxes can still be edited.
            Select Case TipoDados_
                Case DataType.AlfanumericoComSimbolos
                    e.Handled = False

                Case DataType.AlfanumericoSemSimbolos
                    If Not Char.IsLetterOrDigit(e.KeyChar) And Not e.KeyChar = Chr(8) Then
                        e.Handled = True
                    End If

                Case DataType.Numerico
                    If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = "-" Then
                        e.Handled = True
                    End If

                Case DataType.Monetario
                    ' Money input adds '.' and ',' to the numeric set, since the decimal and group
                    ' separators are both typed.
                    If Not Char.IsNumber(e.KeyChar) And Not e.KeyChar = Chr(8) And Not e.KeyChar = "." And Not e.KeyChar = "," And Not e.KeyChar = "-" Then
                        e.Handled = True
                    End If
            End Select
            MyBase.OnKeyPress(e)

        Catch ex As Exception
            ' A failure is reported without stopping input, and the key still reaches the base
            ' handler.
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
            MyBase.OnKeyPress(e)
        End Try
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ParentEnabled = True
        Me.BackColor = BGColorOnFocus_
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        Try
            ' Reformatting and color restore happen only when ParentEnabled is True. Otherwise the
            ' focus color stays.
            If ParentEnabled Then
                ' AplicaDados returns the current text whenever conversion fails, so invalid input
                ' stays as typed rather than being cleared.
                Me.Text = AplicaDados()
                Me.BackColor = BGColorDefault_
            End If
        Catch ex As Exception
            SendError(ex.Message, ex.StackTrace, False, "", "", "")
            ' If writing the text throws, the error is reported and the box turns red instead of
            ' the default color.
            Me.BackColor = Color.Red
        Finally
            ' Runs in every case so the base LostFocus event is always raised.
            MyBase.OnLostFocus(e)
        End Try
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        With Me
            ' Enabled boxes join tab order with the default color and a regular font. Disabled
            ' ones leave tab order and turn bold on the disabled color. Each change builds a new
            ' Font from the current one.
            If .Enabled Then
                .TabStop = True
                .BackColor = BGColorDefault_
                .Font = New Font(.Font, FontStyle.Regular)
            Else
                .TabStop = False
                .BackColor = BGColorDisabled_
                .Font = New Font(.Font, FontStyle.Bold)
            End If
        End With
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyUp(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Arrow navigation applies only to single-line boxes, so multiline text keeps Up and Down
        ' for moving between lines. The key still reaches the base afterwards.
        If Not Me.Multiline Then
            Select Case e.KeyCode
                Case Keys.Up
                    SendKeys.Send("+{TAB}")

                Case Keys.Down
                    SendKeys.Send("{TAB}")
            End Select
        End If
        If e.Control AndAlso e.KeyCode = Windows.Forms.Keys.A Then
            Me.SelectAll()
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnParentEnabledChanged(ByVal e As System.EventArgs)
        ' Mirrors the parent's state, so a box inside a disabled container skips reformatting on
        ' focus loss.
        ParentEnabled = Me.Parent.Enabled
        MyBase.OnParentEnabledChanged(e)
    End Sub


    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' Builds the display text from the current text and TipoDados_. The two text kinds return it
    ''' unchanged. Money parses as Decimal and numbers parse as Int16 or Int64, each formatted with
    ''' MascaraLostFocus_. Example: "1234.5" with "#,##0.00", in a culture using '.' for decimals,
    ''' becomes "1,234.50".
    ''' </summary>
    Private Function AplicaDados() As String
        Try
            Dim _Text As String = Text
            Select Case TipoDados_
                Case DataType.AlfanumericoComSimbolos, DataType.AlfanumericoSemSimbolos
                    Exit Select
                Case DataType.Monetario
                    Dim valor As Decimal
                    ' An empty or blank money field becomes zero, e.g. "0.00" under Monetario2Dec.
                    If _Text.Trim = String.Empty Then
                        valor = Convert.ToDecimal("0")
                    Else
                        valor = Convert.ToDecimal(_Text)
                    End If
                    _Text = Format(valor, MascaraLostFocus_)
                    ' A formatted value longer than MaxLength leaves the text unchanged, so with
                    ' MaxLength 6 "1234.50" stays as typed and no digit is lost.
                    If _Text.Length > Me.MaxLength Then
                        Return Text
                    End If
                Case DataType.Numerico
                    Dim valor As Object
                    If _Text.Trim = String.Empty Then
                        _Text = "0"
                    End If
                    ' InteiroCurto parses as Int16, so "40000" throws and the catch returns the
                    ' text unchanged. Every other preset parses as Int64. A fractional entry such
                    ' as "12.5" also fails and is kept as typed.
                    Select Case MascaraPredefinida_
                        Case DataPreMask.InteiroCurto
                            valor = Convert.ToInt16(_Text)
                        Case DataPreMask.InteiroLongo
                            valor = Convert.ToInt64(_Text)
                        Case Else
                            valor = Convert.ToInt64(_Text)
                    End Select
                    _Text = Format(valor, MascaraLostFocus_)
            End Select
            Return _Text
        Catch ex As Exception
            Return Text
        End Try
    End Function

    ''' <summary>
    ''' Clears the text kinds and writes a formatted zero for numeric and money kinds, using the
    ''' same mask as focus loss, e.g. "0" with "#0".
    ''' </summary>
    Public Sub Reset()
        Dim valor As Object
        Select Case TipoDados_
            Case DataType.AlfanumericoComSimbolos, DataType.AlfanumericoSemSimbolos
                Me.Text = String.Empty
            Case DataType.Monetario
                valor = Convert.ToDecimal("0")
                Me.Text = Format(valor, MascaraLostFocus_)
            Case DataType.Numerico
                valor = Convert.ToInt64("0")
                Me.Text = Format(valor, MascaraLostFocus_)
        End Select
    End Sub

#Region "Enumeradores"
    Public Enum DataType
        AlfanumericoComSimbolos
        AlfanumericoSemSimbolos
        Numerico
        Monetario
    End Enum

    ''' <summary>
    ''' Pesonalizada means the custom Mascara string is used. The other members map to fixed format
    ''' strings in MascaraPredefinida.
    ''' </summary>
    Public Enum DataPreMask
        Pesonalizada
        Monetario2Dec
        Monetario4Dec
        InteiroCurto
        InteiroLongo
    End Enum
#End Region
End Class
