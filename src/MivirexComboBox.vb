' Combo box that keeps a parallel list of (text, value, hidden value) entries beside its visible
' Items. Callers fill it with Add or FillCombo and read the current entry with Value and
' ValueHidden. intCurIndex is the shared cursor: selection events, BuscarCombo and the type-ahead
' FindList all move it, and FindList runs on every text change. blnNoChange lets BuscarCombo
' change the selection without triggering FindList. Focus and enabled changes swap the background
' color and font weight, and Enter moves focus on like Tab.
Imports System.ComponentModel.TypeConverter
Imports System.ComponentModel

Public Class MivirexComboBox
    Inherits ComboBox

    ''' <summary>
    ''' When True, OnTextChanged skips FindList; BuscarCombo raises it around each comparison so
    ''' that selecting by value does not start a prefix search.
    ''' </summary>
    Private blnNoChange As Boolean

    Dim strSQL_ As String
    Dim intListUbound As Integer
    ''' <summary>
    ''' Cursor read by Value, ValueHidden and ListIndex; -1 means no entry, and Clear resets it to
    ''' that.
    ''' </summary>
    Dim intCurIndex As Integer = -1

    Private BGColorDisabled_ As Color = Color.LemonChiffon
    Private BGColorOnFocus_ As Color = Color.LightGray
    ''' <summary>
    ''' Taken from the control's back color when the instance is built, and restored on enable and
    ''' on losing focus.
    ''' </summary>
    Private BGColorDefault_ As Color = Me.BackColor
    Private CharCase As CharacterCasing = CharacterCasing.Normal

    ''' <summary>
    ''' Each element is a three-slot array (text, value, hidden value); index i here matches index i
    ''' in Items only while every entry comes through Add, which appends to both.
    ''' </summary>
    Private arrComboValues As ArrayList = New ArrayList
    ''' <summary>
    ''' Follows Parent.Enabled through OnParentEnabledChanged; it starts True, so losing focus
    ''' restores the color before any parent change is seen.
    ''' </summary>
    Private ParentEnabled As Boolean = True

    Public Property BGColorDisabled() As Color
        Get
            Return BGColorDisabled_
        End Get
        Set(ByVal Value As Color)
            BGColorDisabled_ = Value
        End Set
    End Property

    Public Property BGColorOnFocus() As Color
        Get
            Return BGColorOnFocus_
        End Get
        Set(ByVal Value As Color)
            BGColorOnFocus_ = Value
        End Set
    End Property

    Public ReadOnly Property ListIndex() As Integer
        Get
            Return intCurIndex
        End Get
    End Property

    Public Property CharacterCasing() As CharacterCasing
        Get
            Return CharCase
        End Get
        Set(ByVal Value As CharacterCasing)
            CharCase = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a value runs BuscarCombo with it.
    ''' </summary>
    Public WriteOnly Property Buscar()
        Set(ByVal value)
            BuscarCombo(value)
        End Set
    End Property

    Public Property SQL() As String
        Get
            Return strSQL_
        End Get
        Set(ByVal Value As String)
            strSQL_ = Value
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not blnNoChange Then FindList()
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overrides Sub OnCreateControl()
    End Sub


    Protected Overrides Sub OnSelectedValueChanged(ByVal e As EventArgs)
        intCurIndex = MyBase.SelectedIndex
        MyBase.OnSelectedValueChanged(e)
    End Sub

    Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
        intCurIndex = MyBase.SelectedIndex
        MyBase.OnSelectionChangeCommitted(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        Me.BackColor = BGColorOnFocus_
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnParentEnabledChanged(ByVal e As EventArgs)
        ParentEnabled = MyBase.Parent.Enabled
        MyBase.OnParentEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' Disabled boxes leave the tab order and take the disabled color and a bold font; enabling
        ' brings back the default color and regular weight, each time building a new Font from the
        ' current one.
        With Me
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

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            e.Handled = False
            Select Case e.KeyChar
                ' Ctrl+C (3) and Ctrl+V (22) pass through unchanged.
                Case Chr(3), Chr(22)
                    e.Handled = False
                    MyBase.OnKeyPress(e)
                ' Enter sends a Tab keystroke to move focus onward and is marked handled so the
                ' box itself does not act on it.
                Case Chr(13)
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                    e.Handled = True
                    MyBase.OnKeyPress(e)
                Case Else
                    MyBase.OnKeyPress(e)
            End Select
        Catch ex As Exception
            MyBase.OnKeyPress(e)
        End Try

    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        ' Keeps the current background while the parent is disabled.
        If ParentEnabled Then
            Me.BackColor = BGColorDefault_
        End If
        MyBase.OnLostFocus(e)
    End Sub

    ''' <summary>
    ''' Text is converted per CharacterCasing before it is stored, so Items and the parallel list
    ''' hold the same string; errors show in a message box instead of being thrown.
    ''' </summary>
    Public Sub Add(ByVal strText As String, ByVal varValue As Object, Optional ByVal varHiddenValue As Object = "")

        Dim i(2)

        Try
            Select Case CharacterCasing
                Case Windows.Forms.CharacterCasing.Lower
                    strText = strText.ToLower
                Case Windows.Forms.CharacterCasing.Upper
                    strText = strText.ToUpper
            End Select


            i(0) = strText
            i(1) = varValue
            i(2) = varHiddenValue
            arrComboValues.Add(i)

            Items.Add(strText)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns slot 1 of the entry at intCurIndex, or String.Empty when nothing is selected or the
    ''' lookup fails.
    ''' </summary>
    Public Function Value()
        Try
            If Me.intCurIndex >= 0 Then
                Return Me.arrComboValues(Me.intCurIndex)(1)
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Function ValueHidden()
        Try
            If Me.intCurIndex >= 0 Then
                Return Me.arrComboValues(Me.intCurIndex)(2)
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Public Sub BuscarCombo(ByVal objBuscar As Object)
        Try
            For I As Integer = 0 To arrComboValues.Count - 1
                blnNoChange = True
                ' Late-bound equality on the stored value; the first match wins, and with no match
                ' the selection stays as it was.
                If arrComboValues(I)(1) = objBuscar Then
                    SelectedIndex = I
                    intCurIndex = I
                    blnNoChange = False
                    Exit Sub
                End If
                blnNoChange = False
            Next
        Catch ex As Exception
            blnNoChange = False
            MsgBox(Name & ":BuscarError:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The parallel list and the cursor are reset with Items, so Value reads empty afterwards.
    ''' </summary>
    Public Sub Clear()
        Me.DataSource = Nothing
        Me.Items.Clear()
        Me.arrComboValues.Clear()
        Me.intCurIndex = -1
    End Sub

    Public Sub FillCombo()
        Try

            If Not IsNothing(arrComboValues) Then
                arrComboValues.Clear()
            End If
            Dim dttmp As DataTable = mySQLite.QueryDataTable(strSQL_)

            If Not mySQLite.EOF Then


                With Me

                    .Items.Clear()
                    .Clear()

                    ' Column 0 is the shown text, column 1 the value and column 2 the hidden
                    ' value; a table with fewer than two columns adds nothing.
                    Select Case dttmp.Columns.Count
                        Case 2
                            For i As Integer = 0 To dttmp.Rows.Count - 1
                                .Add(dttmp.Rows(i)(0).ToString, dttmp.Rows(i)(1).ToString, "")
                            Next
                        Case Is > 2
                            For i As Integer = 0 To dttmp.Rows.Count - 1
                                .Add(dttmp.Rows(i)(0).ToString, dttmp.Rows(i)(1).ToString, dttmp.Rows(i)(2).ToString)
                            Next
                    End Select

                    .SelectedIndex = -1

                End With
            Else
                Me.Clear()
            End If
        Catch ex As Exception
            ' Rethrows carrying only the original message.
            Throw New Exception(ex.Message)
        End Try

    End Sub


    Public Sub Reload()
        FillCombo()
    End Sub

    Private Sub FindList()
        Dim i As Integer
        Dim strText As String
        Dim intTextLen As Integer
        Dim intOldIndex As Integer
        Dim blnFound As Boolean

        strText = Text
        ' The caret position is taken as the length of the typed prefix.
        intTextLen = SelectionStart
        intOldIndex = intCurIndex

        If intTextLen = 0 Then Return

        blnFound = False
        For i = 0 To Items.Count - 1
            ' Case-insensitive prefix match. Example: with items "Apple" and "Banana" and "ba"
            ' typed, intTextLen is 2, "BA" matches "Banana", Text becomes "Banana" and "nana" is
            ' selected (start 2, length 4) so that further typing replaces it.
            If UCase(Mid(Items(i), 1, intTextLen)) = UCase(Mid(strText, 1, intTextLen)) Then

                Text = Items(i)
                SelectionStart = intTextLen
                blnFound = True
                intCurIndex = i

                Me.Select(intTextLen, Text.Length - intTextLen)

                Exit For
            End If
        Next

        If Not blnFound Then
            ' On a miss, drops the character before the caret. Example: "bx" with the caret at 2
            ' gives "b", the caret moves to 1 and intCurIndex becomes -1.
            Text = Mid(strText, 1, intTextLen - 1) & Mid(strText, intTextLen + 1)
            SelectionStart = intTextLen - 1
            intCurIndex = -1
        End If
    End Sub

End Class
