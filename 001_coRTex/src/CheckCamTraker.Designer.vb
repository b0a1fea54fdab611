<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckCamTraker
    Inherits coRTex.FixDialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckCamTraker))
        Me.m_picBad = New System.Windows.Forms.PictureBox()
        Me.m_picGood = New System.Windows.Forms.PictureBox()
        Me.m_PicTable = New System.Windows.Forms.TableLayoutPanel()
        Dim m_gbBad As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox()
        Dim m_gbGood As System.Windows.Forms.GroupBox = New System.Windows.Forms.GroupBox()
        m_gbBad.SuspendLayout()
        CType(Me.m_picBad, System.ComponentModel.ISupportInitialize).BeginInit()
        m_gbGood.SuspendLayout()
        CType(Me.m_picGood, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.m_PicTable.SuspendLayout()
        Me.SuspendLayout()
        '
        'MyBase.m_lblTitle
        '
        resources.ApplyResources(Me.m_lblTitle, "m_lblTitle")
        '
        'm_gbBad
        '
        m_gbBad.Controls.Add(Me.m_picBad)
        resources.ApplyResources(m_gbBad, "m_gbBad")
        m_gbBad.Name = "m_gbBad"
        m_gbBad.TabStop = False
        '
        'm_picBad
        '
        resources.ApplyResources(Me.m_picBad, "m_picBad")
        Me.m_picBad.Image = My.Resources.Resources.CamTrakAlignment_Bad
        Me.m_picBad.Name = "m_picBad"
        Me.m_picBad.TabStop = False
        '
        'm_gbGood
        '
        m_gbGood.Controls.Add(Me.m_picGood)
        resources.ApplyResources(m_gbGood, "m_gbGood")
        m_gbGood.Name = "m_gbGood"
        m_gbGood.TabStop = False
        '
        'm_picGood
        '
        resources.ApplyResources(Me.m_picGood, "m_picGood")
        Me.m_picGood.Image = My.Resources.Resources.CamTrakAlignment_Good
        Me.m_picGood.Name = "m_picGood"
        Me.m_picGood.TabStop = False
        '
        'm_PicTable
        '
        resources.ApplyResources(Me.m_PicTable, "m_PicTable")
        Me.m_PicTable.Controls.Add(m_gbGood, 1, 0)
        Me.m_PicTable.Controls.Add(m_gbBad, 0, 0)
        Me.m_PicTable.Name = "m_PicTable"
        '
        'CheckCamTraker
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "CheckCamTraker"
        Me.Title = "CamTrak Diagnostic"
        m_gbBad.ResumeLayout(False)
        CType(Me.m_picBad, System.ComponentModel.ISupportInitialize).EndInit()
        m_gbGood.ResumeLayout(False)
        CType(Me.m_picGood, System.ComponentModel.ISupportInitialize).EndInit()
        Me.m_PicTable.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents m_BadPicture As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_picGood As System.Windows.Forms.PictureBox
    Private WithEvents m_picBad As System.Windows.Forms.PictureBox
    Private WithEvents m_PicTable As System.Windows.Forms.TableLayoutPanel
End Class
