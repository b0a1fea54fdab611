''' <summary>
''' Colour picker over the palette of ColorModule (indices 0 to 15): one swatch per colour, the
''' current one framed. Clicking a swatch makes it current and raises ColorChanged. WideLayout
''' lays the swatches out 8 by 2 instead of 4 by 4. The Shared helpers turn the program's colour
''' values into Colors.
''' </summary>
Friend Class ColorControl
    Inherits UserControl

    Private Const NUM_COLORS As Integer = 16
    Private Const SWATCH_SIZE As Integer = 20
    Private Const SWATCH_MARGIN As Integer = 2

    Private ReadOnly m_Swatches(NUM_COLORS - 1) As Panel
    Private m_iCurrentColorIndex As Integer = 0
    Private m_bWideLayout As Boolean = False

    Public Event ColorChanged As EventHandler

    Shared Sub New()
        InitColors()
    End Sub

    Public Sub New()
        For i As Integer = 0 To NUM_COLORS - 1
            Dim swatch As New Panel
            swatch.Tag = i
            swatch.Size = New Size(SWATCH_SIZE, SWATCH_SIZE)
            swatch.BackColor = GetColor(i)
            AddHandler swatch.Click, AddressOf Swatch_Click
            AddHandler swatch.Paint, AddressOf Swatch_Paint
            m_Swatches(i) = swatch
            Controls.Add(swatch)
        Next
        LayoutSwatches()
    End Sub

    ''' <summary>
    ''' The colour of palette index iIndex.
    ''' </summary>
    Public Shared Function GetColor(ByVal iIndex As Integer) As Color
        Return ColorTranslator.FromOle(EVaColor(CShort(iIndex)))
    End Function

    ''' <summary>
    ''' The colour of a colour value as the engine and the palette keep it (red in the low byte,
    ''' as RGB() packs it), opaque.
    ''' </summary>
    Public Shared Function GetColorARGB(ByVal iColor As Integer) As Color
        Return ColorTranslator.FromOle(iColor)
    End Function

    Public Property CurrentColorIndex As Integer
        Get
            Return m_iCurrentColorIndex
        End Get
        Set(ByVal value As Integer)
            m_iCurrentColorIndex = value
            For Each swatch As Panel In m_Swatches
                swatch.Invalidate()
            Next
        End Set
    End Property

    Public Property WideLayout As Boolean
        Get
            Return m_bWideLayout
        End Get
        Set(ByVal value As Boolean)
            m_bWideLayout = value
            LayoutSwatches()
        End Set
    End Property

    Private Sub LayoutSwatches()
        Dim nColumns As Integer = If(m_bWideLayout, 8, 4)
        Dim pitch As Integer = SWATCH_SIZE + SWATCH_MARGIN
        For i As Integer = 0 To NUM_COLORS - 1
            m_Swatches(i).Location = New Point(SWATCH_MARGIN + (i Mod nColumns) * pitch, SWATCH_MARGIN + (i \ nColumns) * pitch)
        Next
        Me.Size = New Size(SWATCH_MARGIN + nColumns * pitch, SWATCH_MARGIN + (NUM_COLORS \ nColumns) * pitch)
    End Sub

    Private Sub Swatch_Click(ByVal sender As Object, ByVal e As EventArgs)
        CurrentColorIndex = CInt(CType(sender, Panel).Tag)
        RaiseEvent ColorChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub Swatch_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim swatch As Panel = CType(sender, Panel)
        If CInt(swatch.Tag) = m_iCurrentColorIndex Then
            e.Graphics.DrawRectangle(Pens.White, 0, 0, swatch.Width - 1, swatch.Height - 1)
            e.Graphics.DrawRectangle(Pens.Black, 1, 1, swatch.Width - 3, swatch.Height - 3)
        End If
    End Sub
End Class
