''' <summary>
''' Drop-down swatch editor. The edited value is a palette index, not a Color.
''' </summary>
Friend Class ColorEditor
    Inherits System.Drawing.Design.UITypeEditor
    Private m_editorService As System.Windows.Forms.Design.IWindowsFormsEditorService

    ''' <summary>
    ''' One control per editor instance. Each edit starts it on the edited value's index.
    ''' </summary>
    Private WithEvents m_ColorControl As New ColorControl
    Public Overloads Overrides Function GetEditStyle( _
                    ByVal context As ComponentModel.ITypeDescriptorContext) _
                        As System.Drawing.Design.UITypeEditorEditStyle

        Return Drawing.Design.UITypeEditorEditStyle.DropDown

    End Function

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                                  ByVal provider As System.IServiceProvider, _
                                                  ByVal value As Object) As Object


        Dim i = context.Instance

        MainForm.TakeFocus()

        m_ColorControl.CurrentColorIndex = value

        If (context IsNot Nothing) And (context.Instance IsNot Nothing) And Not (provider Is Nothing) Then
            m_editorService = CType(provider.GetService( _
                        GetType(System.Windows.Forms.Design. _
                        IWindowsFormsEditorService)), _
                        System.Windows.Forms.Design. _
                        IWindowsFormsEditorService)

            If Not (m_editorService Is Nothing) Then
                ' DropDownControl blocks until CloseDropDown runs. ColorChanged calls it, so one
                ' click on a swatch ends the edit.
                m_editorService.DropDownControl(m_ColorControl)
            End If

        End If

        ' Returns the control's current index whether or not the drop-down opened: the edited
        ' value's own index when no swatch was clicked.
        Return m_ColorControl.CurrentColorIndex

    End Function

    Private Sub ColorChanged() Handles m_ColorControl.ColorChanged
        m_editorService.CloseDropDown()
    End Sub

    Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ' outside the dropdown there is an area to draw which shows the color of the selection
    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
        Dim i As Integer

        ' The swatch is painted from the outline selection rather than e.Value. Every selected
        ' object must implement ColoredDef, and differing colors paint black.
        Dim selection = MainForm.ctlCaptureOutline.GetSelectedObjects()


        Dim firstColor = CType(selection(0), ColoredDef).Color
        For i = 1 To selection.Count - 1
            If (CType(selection(i), ColoredDef).Color <> firstColor) Then
                firstColor = System.Drawing.Color.Black
                Exit For
            End If
        Next

        Dim fillColor = firstColor

        Dim brush As New System.Drawing.SolidBrush(fillColor)
        e.Graphics.FillRectangle(brush, e.Bounds)
        e.Graphics.Flush()
    End Sub
End Class
