''' <summary>
''' A SplitContainer that holds back any Panel2MinSize value until its Size is first assigned. Until
''' then the value lives only in a field and the getter returns that field. The first Size
''' assignment sets isSized and then pushes a stored non-zero value into the base control. After
''' that, reads and writes go straight to the base.
''' </summary>
Class MivirexSplitContainer
    Inherits SplitContainer

    Private m_panel2MinSize As Integer
    Private isSized As Boolean = False

    Public Sub New()
        MyBase.New()

        ' Starts from the base default, so the getter returns a sensible value before any Size
        ' assignment.
        m_panel2MinSize = MyBase.Panel2MinSize
    End Sub

    Public Property Panel2MinSize() As Integer
        Get
            If isSized Then Return MyBase.Panel2MinSize
            Return m_panel2MinSize
        End Get
        Set(ByVal value As Integer)
            m_panel2MinSize = value
            If isSized Then MyBase.Panel2MinSize = m_panel2MinSize
        End Set
    End Property

    Public Overloads Property Size() As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value

            If Not isSized Then
                isSized = True

                ' isSized is already True here, so this setter call writes the stored value to the
                ' base. A stored zero is skipped.
                If m_panel2MinSize <> 0 Then Panel2MinSize = m_panel2MinSize
            End If
        End Set
    End Property
End Class
