''' <summary>
''' Edits a constant data variable through a text box that defaults to "1". The text is parsed with
''' CSng and written as "ConstantValue", and a readable stored Single is shown back as text. Each
''' override calls the base class first.
''' </summary>
Class ConstantSelector
    Inherits VariableSelector

    Public Overrides Sub ResetUIToDefaults()
        MyBase.ResetUIToDefaults()

        txtValue.Text = "1"
    End Sub

    Protected Overrides Sub ConfigureVariableFromUI(ByVal handle As IntPtr)
        MyBase.ConfigureVariableFromUI(handle)

        Dim val As Single = CSng(txtValue.Text)
        DataVariable_SetProperty(handle, "ConstantValue", val)
    End Sub

    Protected Overrides Sub ConfigureUIFromVariable(ByVal handle As IntPtr)
        MyBase.ConfigureUIFromVariable(handle)

        Dim val As Object = Nothing
        If (DataVariable_GetProperty(handle, "ConstantValue", val)) Then
            txtValue.SetText(CType(val, Single).ToString)
        End If

    End Sub


End Class
