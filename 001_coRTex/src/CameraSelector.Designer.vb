<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CameraSelector
    Inherits coRTex.VariableSelector

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CameraSelector))
        Me.btnSelect = New DevComponents.DotNetBar.ButtonX()
        Me.cboXYZ = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.m_CameraNumberInput = New DevComponents.Editors.IntegerInput()
        CType(Me.m_CameraNumberInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'cboXYZ
        '
        Me.cboXYZ.DisplayMember = "Text"
        Me.cboXYZ.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cboXYZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboXYZ, "cboXYZ")
        Me.cboXYZ.FormattingEnabled = True
        Me.cboXYZ.Name = "cboXYZ"
        Me.cboXYZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'm_CameraNumberInput
        '
        Me.m_CameraNumberInput.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.m_CameraNumberInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.m_CameraNumberInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.m_CameraNumberInput, "m_CameraNumberInput")
        Me.m_CameraNumberInput.MaxValue = 20000
        Me.m_CameraNumberInput.MinValue = 1
        Me.m_CameraNumberInput.Name = "m_CameraNumberInput"
        Me.m_CameraNumberInput.ShowUpDown = True
        Me.m_CameraNumberInput.Value = 1
        '
        'CameraSelector
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.m_CameraNumberInput)
        Me.Name = "CameraSelector"
        CType(Me.m_CameraNumberInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents m_CameraNumberInput As DevComponents.Editors.IntegerInput
    Private Shadows WithEvents btnSelect As DevComponents.DotNetBar.ButtonX
    Private Shadows WithEvents cboXYZ As DevComponents.DotNetBar.Controls.ComboBoxEx

End Class
