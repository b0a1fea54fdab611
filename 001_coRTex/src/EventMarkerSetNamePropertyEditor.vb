''' <summary>
''' Supplies the property grid with a new EventMarkerSetNamePropertyEditorControl each time it asks
''' for an editor, ignoring the descriptor and target object.
''' </summary>
Class EventMarkerSetNamePropertyEditor
    Inherits DevComponents.DotNetBar.PropertyValueEditor

    Public Overloads Overrides Function CreateEditor(ByVal propertyDescriptor As System.ComponentModel.PropertyDescriptor, ByVal targetObject As Object) As DevComponents.DotNetBar.IPropertyValueEditor
        Return New EventMarkerSetNamePropertyEditorControl()
    End Function
End Class
