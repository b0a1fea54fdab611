' Edits the script path of the event definition currently selected in EventDefPopup, as a value
' editor hosted in a property grid. Typing, browsing and clearing each write straight to the first
' selected EventDef.Script and then go through OnEditValueChanged. That method reloads the text
' box from the object, redraws the main graphics and raises EditValueChanged. The selection is
' fetched again in every handler rather than cached, so each action applies to whatever is
' selected at that moment, and each handler does nothing when no object is selected.
Imports System.Windows.Forms

Friend Class EventScriptPropertyEditorControl
    Implements DevComponents.DotNetBar.IPropertyValueEditor

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject

        If EventDef IsNot Nothing Then
            txtScriptName.SetText(EventDef.Script)
        End If

        ' The handler is attached after the initial SetText, so loading the current value cannot
        ' run txtScriptName_Change and write it back to the object.
        AddHandler txtScriptName.Change, AddressOf txtScriptName_Change

    End Sub


#Region "IPropertyValueEditor Implementation"

    Public Property EditValue() As Object Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValue
        Get
            ' The getter reports the selected object's Script rather than the text box contents;
            ' the setter below only changes the text box and leaves the EventDef untouched.
            Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject
            If EventDef Is Nothing Then Return Nothing
            Return EventDef.Script
        End Get
        Set(ByVal value As Object)
            If value Is Nothing Then
                txtScriptName.SetText("")
            Else
                txtScriptName.SetText(value.ToString)
            End If
        End Set
    End Property

    ' Requires an Event named EditValueChanged As EventHandler
    Public Event EditValueChanged As EventHandler Implements DevComponents.DotNetBar.IPropertyValueEditor.EditValueChanged

    Private Sub OnEditValueChanged(ByVal e As EventArgs)
        ' Resyncs the text box first, then redraws, then notifies listeners, so a grid reading
        ' EditValue in response already sees the stored value.
        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject
        If EventDef Is Nothing Then Exit Sub

        txtScriptName.SetText(EventDef.Script)
        MainForm.RedrawGraphics(0, 0)
        RaiseEvent EditValueChanged(Me, e)
    End Sub

    Public Property EditorFont() As System.Drawing.Font Implements DevComponents.DotNetBar.IPropertyValueEditor.EditorFont
        Get
            Return Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            Font = value
        End Set
    End Property

    Public Sub FocusEditor() Implements DevComponents.DotNetBar.IPropertyValueEditor.FocusEditor
        txtScriptName.Focus()
    End Sub

    Public ReadOnly Property IsEditorFocused() As Boolean Implements DevComponents.DotNetBar.IPropertyValueEditor.IsEditorFocused
        Get
            Return ContainsFocus
        End Get
    End Property

#End Region

#Region "coRTex Event Handlers"

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

        MainForm.DialogOpen.RestoreDirectory = True
        MainForm.DialogOpen.Filter = "Sky Scripts|*.sky"

        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject

        If EventDef Is Nothing Then Exit Sub


        ' When the stored path is empty, the dialog opens in the SkyFiles folder under
        ' g_UserFilesDir with no name filled in. Otherwise FileInfo splits the path, for example
        ' "C:\Scripts\walk.sky" gives the name "walk.sky" and the folder "C:\Scripts".
        Dim FileName As String = RemovePathSymbols(EventDef.Script)

        If (StrLen(FileName) = 0) Then
            ' Leave filename empty
            MainForm.DialogOpen.FileName = ""

            ' Default folder is SkyFiles
            MainForm.DialogOpen.InitialDirectory = g_UserFilesDir & "\SkyFiles"
        Else
            ' Find and display file
            Dim fInfo As New System.IO.FileInfo(FileName)

            ' Extract filename portion
            MainForm.DialogOpen.FileName = fInfo.Name

            ' Extract directory portion
            MainForm.DialogOpen.InitialDirectory = fInfo.DirectoryName
        End If


        Dim dlgRes As System.Windows.Forms.DialogResult = MainForm.DialogOpen.ShowDialog()

        ' Cancelling leaves Script unchanged; on OK the full path chosen in the dialog is stored,
        ' not passed through RemovePathSymbols.
        If (dlgRes = DialogResult.OK) Then
            EventDef.Script = MainForm.DialogOpen.FileName
            OnEditValueChanged(e)
        End If

    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEdit.Click
        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject
        If EventDef Is Nothing Then Exit Sub

        ' Opens the script in the Sky form without changing the stored value, so no change event
        ' is raised.
        frmSky.SkyForm_Show(RemovePathSymbols(EventDef.Script))
    End Sub

    Private Sub txtScriptName_Change(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject
        If EventDef Is Nothing Then Exit Sub

        EventDef.Script = txtScriptName.Text
        OnEditValueChanged(e)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim EventDef As EventDef = EventDefPopup.GetFirstSelectedObject
        If EventDef Is Nothing Then Exit Sub

        ' Clearing stores an empty string rather than Nothing, then refreshes like any other edit.
        EventDef.Script = ""
        OnEditValueChanged(e)
    End Sub

#End Region

End Class
