''' <summary>
''' Property grid editor that gives each editor control it creates the VariableEditingContext passed
''' at construction, ignoring the descriptor and target object.
''' </summary>
Class DataVariablePropertyEditor
    Inherits DevComponents.DotNetBar.PropertyValueEditor

    Private m_Context As VariableEditingContext

    Public Sub New(ByVal Context As VariableEditingContext)
        m_Context = Context
    End Sub

    Public Overrides Function CreateEditor(ByVal propertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal targetObject As Object) As DevComponents.DotNetBar.IPropertyValueEditor
        Return New DataVariablePropertyEditorControl(m_Context)

    End Function
End Class
