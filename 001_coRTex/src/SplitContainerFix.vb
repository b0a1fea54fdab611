''' <summary>
''' Keeps Panel2MinSize in a field until Size is first set, then applies it to the base
''' SplitContainer. Before that first sizing, the getter returns the stored value; after it, the
''' getter returns the base value and later sets go straight to the base. A stored value of zero is
''' not applied. Both members are Shadows, so they take effect only through references of this type.
''' </summary>
Class SplitContainerFix
    Inherits SplitContainer
    Private isSized As Boolean
    Private _panel2MinSize As Integer

    Sub New()
        Me.Panel2MinSize = MyBase.Panel2MinSize
    End Sub
    Public Shadows Property Panel2MinSize As Integer
        Get
            Return If(Me.isSized, MyBase.Panel2MinSize, Me._panel2MinSize)
        End Get
        Set(ByVal value As Integer)
            Me._panel2MinSize = value
            If Me.isSized Then
                MyBase.Panel2MinSize = value
            End If
        End Set
    End Property

    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
            If Not isSized Then
                isSized = True
                If _panel2MinSize <> 0 Then
                    Panel2MinSize = _panel2MinSize
                End If
            End If
        End Set
    End Property
End Class
