' User control that shows a grid of numeric text boxes for a matrix of doubles. SetupMatrixInputs
' builds the new grid, keeps values from cells that overlap the old one and fills the rest with 0.
' It then disposes the old boxes and lays out the new ones. Values are read and written by row and
' column. Any edit raises MatrixValueChanged with the cell and its new value. Setting either
' dimension rebuilds the grid and keeps the other dimension.
Imports DevComponents.DotNetBar
Friend Class MatrixInputPanel
    Inherits MyUserControl

    Public Delegate Sub MatrixValueChangedEventHandler(ByVal sender As Object, ByVal eventArgs As MatrixValueChangedArgs)
    Public Event MatrixValueChanged As MatrixValueChangedEventHandler

    ' Matrix instance variables
    Private m_MatrixInputs(,) As MyTextEdit
    Private m_nRows As Integer = 0
    Private m_nCols As Integer = 0


    Public Sub SetupMatrixInputs(ByVal nRows As Integer, ByVal nCols As Integer)
        Dim iRow As Integer
        Dim iCol As Integer
        ' Built in full before the old grid is dropped, so GetMatrixValue can still read old cells
        ' below.
        Dim temporaryMatrix(nRows - 1, nCols - 1) As MyTextEdit

        Dim textDimensions As Drawing.Size = New Drawing.Size(60, 20)

        ' write new data to matrices
        For iRow = 0 To nRows - 1
            For iCol = 0 To nCols - 1
                Dim matrixTextEdit As MyTextEdit = New MyTextEdit
                ' Growing a 2x2 grid to 3x3 copies the four old values and sets the five new cells
                ' to 0.
                If iRow < m_nRows AndAlso iCol < m_nCols Then
                    matrixTextEdit.SetText(GetMatrixValue(iRow, iCol))
                Else
                    matrixTextEdit.SetText(0)
                End If
                matrixTextEdit.Size = textDimensions
                matrixTextEdit.BorderStyle = BorderStyle.Fixed3D
                matrixTextEdit.Type = MyTextEdit.DataType.Type_Double
                matrixTextEdit.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                AddHandler matrixTextEdit.Change, AddressOf MatrixInputChanged
                temporaryMatrix(iRow, iCol) = matrixTextEdit
            Next
        Next

        'Make the new matrix values be equal to the temporary matrix values
        Controls.Clear()
        If m_MatrixInputs IsNot Nothing Then
            For Each oldInput As MyTextEdit In m_MatrixInputs
                oldInput.Dispose()
            Next
        End If
        ' Sizes are updated only after every old value has been read.
        m_nRows = nRows
        m_nCols = nCols

        Dim nLeftSpacing As Integer = 5
        Dim nTopSpacing As Integer = 5
        Dim nStartLeft As Integer = 0
        Dim nStartTop As Integer = 0
        Dim nLeft As Integer = nStartLeft
        Dim nTop As Integer = nStartTop
        For iRow = 0 To nRows - 1
            For iCol = 0 To nCols - 1
                temporaryMatrix(iRow, iCol).Location = New Point(nLeft, nTop)
                Controls.Add(temporaryMatrix(iRow, iCol))
                ' Each cell is 60x20 with 5-pixel gaps, so row 1, column 2 sits at (130, 25).
                nLeft += textDimensions.Width + nLeftSpacing
            Next
            nTop += textDimensions.Height + nTopSpacing
            nLeft = nStartLeft
        Next
        m_MatrixInputs = temporaryMatrix
    End Sub

    Public Function GetMatrixValue(ByVal iRow As Integer, ByVal iCol As Integer) As Double
        Dim fValue As Double
        Try
            ' Empty text reads as 0.0. An out-of-range index is logged and returns 0. Non-numeric
            ' text makes CDbl throw to the caller.
            If StrLen(m_MatrixInputs(iRow, iCol).Text) = 0 Then
                fValue = 0.0
            Else
                fValue = CDbl(m_MatrixInputs(iRow, iCol).Text)
            End If
        Catch ex As System.IndexOutOfRangeException
            Console.WriteLine(ex.ToString())
        End Try
        Return fValue
    End Function

    Public Sub SetMatrixValue(ByVal iRow As Integer, ByVal iCol As Integer, ByVal fValue As Double)
        Try
            ' Assigns the Double through implicit conversion to text; an out-of-range index is
            ' logged and ignored.
            m_MatrixInputs(iRow, iCol).Text = fValue
        Catch ex As System.IndexOutOfRangeException
            Console.WriteLine(ex.ToString())
            Return
        End Try
    End Sub

    Public Sub SetAllMatrixValues(ByVal fValue As Double)
        Dim matrixInput As MyTextEdit

        Dim enumerator As IEnumerator = m_MatrixInputs.GetEnumerator

        While enumerator.MoveNext
            matrixInput = CType(enumerator.Current, MyTextEdit)
            matrixInput.Text = CStr(fValue)
        End While
    End Sub

    Public Sub SetMatrixValuesToIdentity()
        SetAllMatrixValues(0.0)
        Dim iDiag As Integer = 0
        ' Places ones up to the smaller dimension, so a 2x3 grid gets 1 at (0,0) and (1,1).
        While (iDiag < m_nRows) AndAlso (iDiag < m_nCols)
            m_MatrixInputs(iDiag, iDiag).Text = 1
            iDiag += 1
        End While
    End Sub

    Public Property NumberOfRows() As Integer
        Get
            Return m_nRows
        End Get

        Set(ByVal Value As Integer)
            SetupMatrixInputs(Value, m_nCols)
        End Set
    End Property

    Public Property NumberOfCols() As Integer
        Get
            Return m_nCols
        End Get

        Set(ByVal Value As Integer)
            SetupMatrixInputs(m_nRows, Value)
        End Set
    End Property

    Private Sub MatrixInputChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iRow, iCol As Integer
        Dim eventArgs As MatrixValueChangedArgs = Nothing

        ' Searches the grid for the box that raised the change; CDbl throws if its text is not
        ' numeric.
        For iRow = 0 To m_nRows - 1
            For iCol = 0 To m_nCols - 1
                If sender Is m_MatrixInputs(iRow, iCol) Then
                    eventArgs = New MatrixValueChangedArgs(iRow, iCol, CDbl(m_MatrixInputs(iRow, iCol).Text))
                End If
            Next
        Next

        ' Raised only when the sender is a box in the current grid.
        If eventArgs IsNot Nothing Then
            RaiseEvent MatrixValueChanged(Me, eventArgs)
        End If
    End Sub

    Public Sub ShowTextInputDialog(ByVal parentForm As Form)
        MatrixTextInputDialog.LoadOrPop(Me, parentForm)
    End Sub
End Class

Class MatrixValueChangedArgs
    Private m_iRow As Integer
    Private m_iCol As Integer
    Private m_fValue As Double
    Private m_fOldValue As Double

    Sub New(ByVal iRow As Integer, ByVal iCol As Integer, ByVal fValue As Double)
        m_iRow = iRow
        m_iCol = iCol
        m_fValue = fValue
    End Sub

    Public ReadOnly Property Row() As Integer
        Get
            Return m_iRow
        End Get
    End Property
    Public ReadOnly Property Col() As Integer
        Get
            Return m_iCol
        End Get
    End Property
    Public ReadOnly Property Value() As Double
        Get
            Return m_fValue
        End Get
    End Property
End Class
