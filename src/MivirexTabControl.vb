''' <summary>
''' A TabControl whose LockedTabs flag, when assigned, sets each current tab page's Enabled to the
''' opposite value.
''' </summary>
Public Class MivirexTabControl
    Inherits TabControl

    Private TabsLocked_ As Boolean

    Public Property LockedTabs() As Boolean
        Get
            Return TabsLocked_
        End Get
        Set(ByVal Value As Boolean)
            TabsLocked_ = Value
            LockTabPages(Value)
        End Set
    End Property

    Private Sub LockTabPages(ByVal blnLock As Boolean)
        Dim tab As Int16
        With Me
            ' Only pages present when the flag is assigned change. Pages added later keep their
            ' own state.
            For tab = 0 To .TabCount - 1
                .TabPages.Item(tab).Enabled = Not blnLock
            Next
        End With
    End Sub

End Class
