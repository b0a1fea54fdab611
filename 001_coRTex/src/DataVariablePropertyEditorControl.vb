' Edits the data variable assigned to the selected objects from inside a DotNetBar property grid,
' showing its ID in a text box next to edit and clear buttons. The EditValue getter always reads
' the ID from the native DLL through the context's handle, while the setter only writes the text
' box. Both buttons change the variable natively, then call OnEditValueChanged. That method
' refreshes the text box from the DLL, redraws the main form, and raises EditValueChanged so the
' host grid reads the new value.
Imports System.ComponentModel
Imports DevComponents.DotNetBar

Friend Class DataVariablePropertyEditorControl
    Inherits MyUserControl
    Implements IPropertyValueEditor

    Private m_Context As VariableEditingContext = Nothing

    Public Sub New(Context As VariableEditingContext)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_Context = Context
        ' Runs the getter and feeds its result to the setter, so the box shows the current ID on
        ' construction; m_Context must already be set or the getter has no context to ask.
        EditValue = EditValue
    End Sub

    Public Property EditValue As Object Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValue
        Get
            Dim handle As IntPtr = m_Context.GetSelectedObjectsDataVariableHandle()
            ' The builder's 1024-character capacity is the buffer the native call writes the ID
            ' into.
            Dim sbID As New Text.StringBuilder(1024)
            EVaRT_dll_Declarations.DataVariable_GetID(handle, sbID)
            Return sbID.ToString()
        End Get
        Set(ByVal value As Object)
            ' A Nothing value shows an empty box instead of failing on ToString.
            If value Is Nothing Then
                txtVariableName.Text = ""
            Else
                txtVariableName.Text = value.ToString()
            End If
        End Set
    End Property

    Public Event EditValueChanged As EventHandler Implements IPropertyValueEditor.EditValueChanged

    Private Sub OnEditValueChanged(ByVal e As EventArgs)
        ' The text is reloaded from the DLL rather than taken from the event, because the buttons
        ' have just changed the variable on the native side.
        Dim handle As IntPtr = m_Context.GetSelectedObjectsDataVariableHandle()
        Dim sbID As New Text.StringBuilder(1024)
        EVaRT_dll_Declarations.DataVariable_GetID(handle, sbID)
        txtVariableName.Text = sbID.ToString()
        MainForm.RedrawGraphics(0, 0)

        RaiseEvent EditValueChanged(Me, e)
    End Sub

    Public Property EditorFont As Font Implements IPropertyValueEditor.EditorFont
        Get
            Return Me.Font
        End Get
        Set(value As Font)
            Me.Font = value
        End Set
    End Property

    Public Sub FocusEditor() Implements IPropertyValueEditor.FocusEditor
        Me.Focus()
    End Sub

    Public ReadOnly Property IsEditorFocused As Boolean Implements IPropertyValueEditor.IsEditorFocused
        Get
            Return Me.Focused
        End Get
    End Property

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Dim VariableEditor = m_Context.GetVariableEditor()

        ' When the context offers no editor of its own, the general DataVariableEditor dialog is
        ' used.
        If VariableEditor Is Nothing Then
            DataVariableEditor.LoadOrPopDialog(m_Context)
        Else
            VariableEditor.LoadOrPopDialog(m_Context)
        End If

        OnEditValueChanged(e)
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clearing assigns the NONE variable type instead of deleting anything.
        m_Context.SetVariableForObject(DataTypes.DataVariableType.NONE)
        OnEditValueChanged(e)
    End Sub
End Class
