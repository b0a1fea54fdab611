<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SkinDebugForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SkinDebugForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.m_cbSkinJoints = New System.Windows.Forms.CheckBox()
        Me.m_cbSkinBones = New System.Windows.Forms.CheckBox()
        Me.m_cbSkinBoneAxis = New System.Windows.Forms.CheckBox()
        Me.m_cbSkinBindPose = New System.Windows.Forms.CheckBox()
        Me.m_cbSkins = New System.Windows.Forms.CheckBox()
        Me.m_cbSkinObjects = New System.Windows.Forms.CheckBox()
        Me.m_cbWireframe = New System.Windows.Forms.CheckBox()
        Me.m_NodeTree = New System.Windows.Forms.TreeView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_NodeGrid = New System.Windows.Forms.PropertyGrid()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'm_cbSkinJoints
        '
        resources.ApplyResources(Me.m_cbSkinJoints, "m_cbSkinJoints")
        Me.m_cbSkinJoints.Name = "m_cbSkinJoints"
        Me.m_cbSkinJoints.UseVisualStyleBackColor = True
        '
        'm_cbSkinBones
        '
        resources.ApplyResources(Me.m_cbSkinBones, "m_cbSkinBones")
        Me.m_cbSkinBones.Name = "m_cbSkinBones"
        Me.m_cbSkinBones.UseVisualStyleBackColor = True
        '
        'm_cbSkinBoneAxis
        '
        resources.ApplyResources(Me.m_cbSkinBoneAxis, "m_cbSkinBoneAxis")
        Me.m_cbSkinBoneAxis.Name = "m_cbSkinBoneAxis"
        Me.m_cbSkinBoneAxis.UseVisualStyleBackColor = True
        '
        'm_cbSkinBindPose
        '
        resources.ApplyResources(Me.m_cbSkinBindPose, "m_cbSkinBindPose")
        Me.m_cbSkinBindPose.Name = "m_cbSkinBindPose"
        Me.m_cbSkinBindPose.UseVisualStyleBackColor = True
        '
        'm_cbSkins
        '
        resources.ApplyResources(Me.m_cbSkins, "m_cbSkins")
        Me.m_cbSkins.Name = "m_cbSkins"
        Me.m_cbSkins.UseVisualStyleBackColor = True
        '
        'm_cbSkinObjects
        '
        resources.ApplyResources(Me.m_cbSkinObjects, "m_cbSkinObjects")
        Me.m_cbSkinObjects.Name = "m_cbSkinObjects"
        Me.m_cbSkinObjects.UseVisualStyleBackColor = True
        '
        'm_cbWireframe
        '
        resources.ApplyResources(Me.m_cbWireframe, "m_cbWireframe")
        Me.m_cbWireframe.Name = "m_cbWireframe"
        Me.m_cbWireframe.UseVisualStyleBackColor = True
        '
        'm_NodeTree
        '
        resources.ApplyResources(Me.m_NodeTree, "m_NodeTree")
        Me.m_NodeTree.Name = "m_NodeTree"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.m_NodeGrid, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_NodeTree, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'm_NodeGrid
        '
        resources.ApplyResources(Me.m_NodeGrid, "m_NodeGrid")
        Me.m_NodeGrid.Name = "m_NodeGrid"
        Me.m_NodeGrid.PropertySort = System.Windows.Forms.PropertySort.NoSort
        Me.m_NodeGrid.ToolbarVisible = False
        '
        'btnRefresh
        '
        resources.ApplyResources(Me.btnRefresh, "btnRefresh")
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'SkinDebugForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.m_cbWireframe)
        Me.Controls.Add(Me.m_cbSkinObjects)
        Me.Controls.Add(Me.m_cbSkins)
        Me.Controls.Add(Me.m_cbSkinBindPose)
        Me.Controls.Add(Me.m_cbSkinBoneAxis)
        Me.Controls.Add(Me.m_cbSkinBones)
        Me.Controls.Add(Me.m_cbSkinJoints)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SkinDebugForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents m_cbSkinJoints As System.Windows.Forms.CheckBox
    Private WithEvents m_cbSkinBones As System.Windows.Forms.CheckBox
    Private WithEvents m_cbSkinBoneAxis As System.Windows.Forms.CheckBox
    Private WithEvents m_cbSkinBindPose As System.Windows.Forms.CheckBox
    Private WithEvents m_cbSkins As System.Windows.Forms.CheckBox
    Private WithEvents m_cbSkinObjects As System.Windows.Forms.CheckBox
    Private WithEvents m_cbWireframe As System.Windows.Forms.CheckBox
    Private WithEvents m_NodeTree As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents m_NodeGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Private WithEvents btnRefresh As Button
End Class
