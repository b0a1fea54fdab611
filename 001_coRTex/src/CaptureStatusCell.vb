''' <summary>
''' Image cell whose editing goes through CaptureStatusEditor.
''' </summary>
Public Class CaptureStatusCell
    Inherits DataGridViewImageCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' EditType makes the grid create a CaptureStatusEditor. Any other editing control would
        ' make this cast throw.
        Dim ctl As CaptureStatusEditor = CType(DataGridView.EditingControl, CaptureStatusEditor)

    End Sub

    Public Overrides ReadOnly Property EditType() As Type
        Get
            ' Return the type of the editing control
            Return GetType(CaptureStatusEditor)
        End Get
    End Property

    Public Overrides Property ValueType() As Type
        Get
            ' Return the type of the value that this cell contains
            Return MyBase.ValueType
        End Get
        Set(ByVal value As Type)
            MyBase.ValueType = value
        End Set
    End Property

    ''' <summary>
    ''' The editor's formatted value is already the image the cell holds, so ending the edit stores
    ''' it as it is.
    ''' </summary>
    Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
        Return formattedValue
    End Function

    ''' <summary>
    ''' The grid keeps the editor for the next edit; it is hidden when an edit ends, so the cell's
    ''' image shows again.
    ''' </summary>
    Public Overrides Sub DetachEditingControl()
        MyBase.DetachEditingControl()
        DataGridView.EditingControl.Visible = False
    End Sub

    ''' <summary>
    ''' New rows show the editor's default image instead of an empty cell.
    ''' </summary>
    Public Overrides ReadOnly Property DefaultNewRowValue() As Object
        Get
            ' Use a value for a new row. 
            Return CaptureStatusEditor.GetDefaultImage()
        End Get
    End Property
End Class

Public Class CaptureStatusColumn
    Inherits DataGridViewColumn

    ''' <summary>
    ''' The template cell is a CaptureStatusCell, so every cell in this column is one.
    ''' </summary>
    Public Sub New()
        MyBase.New(New CaptureStatusCell())
    End Sub
End Class
