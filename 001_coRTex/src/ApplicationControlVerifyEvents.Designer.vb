<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplicationControlVerifyEvents
    Inherits ApplicationControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ApplicationControlVerifyEvents))
        Me.m_Split = New System.Windows.Forms.SplitContainer()
        Me.m_ProcessingControl = New coRTex.VerifyEventsControl()
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_Split.Panel2.SuspendLayout()
        Me.m_Split.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_Split
        '
        resources.ApplyResources(Me.m_Split, "m_Split")
        Me.m_Split.Name = "m_Split"
        '
        'm_Split.Panel2
        '
        Me.m_Split.Panel2.Controls.Add(Me.m_ProcessingControl)
        '
        'm_ProcessingControl
        '
        resources.ApplyResources(Me.m_ProcessingControl, "m_ProcessingControl")
        Me.m_ProcessingControl.Name = "m_ProcessingControl"
        '
        'ApplicationControlVerifyEvents
        '
        Me.Controls.Add(Me.m_Split)
        Me.Name = "ApplicationControlVerifyEvents"
        resources.ApplyResources(Me, "$this")
        Me.m_Split.Panel2.ResumeLayout(False)
        CType(Me.m_Split, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_Split.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents m_Split As SplitContainer
    Protected WithEvents m_ProcessingControl As VerifyEventsControl
End Class
