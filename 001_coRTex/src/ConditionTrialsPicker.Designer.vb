<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConditionTrialsPicker
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConditionTrialsPicker))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnRemoveTrial = New System.Windows.Forms.Button()
        Me.btnAddTrial = New System.Windows.Forms.Button()
        Me.grpTrials = New System.Windows.Forms.GroupBox()
        Me.lbTrials = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grpTrials.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grpTrials, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnRemoveTrial)
        Me.Panel2.Controls.Add(Me.btnAddTrial)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnRemoveTrial
        '
        resources.ApplyResources(Me.btnRemoveTrial, "btnRemoveTrial")
        Me.btnRemoveTrial.Image = Global.coRTex.My.Resources.Resources.ArrowLeft
        Me.btnRemoveTrial.Name = "btnRemoveTrial"
        Me.btnRemoveTrial.UseVisualStyleBackColor = True
        '
        'btnAddTrial
        '
        resources.ApplyResources(Me.btnAddTrial, "btnAddTrial")
        Me.btnAddTrial.Image = Global.coRTex.My.Resources.Resources.ArrowRight
        Me.btnAddTrial.Name = "btnAddTrial"
        Me.btnAddTrial.UseVisualStyleBackColor = True
        '
        'grpTrials
        '
        Me.grpTrials.Controls.Add(Me.lbTrials)
        resources.ApplyResources(Me.grpTrials, "grpTrials")
        Me.grpTrials.Name = "grpTrials"
        Me.grpTrials.TabStop = False
        '
        'lbTrials
        '
        resources.ApplyResources(Me.lbTrials, "lbTrials")
        Me.lbTrials.FormattingEnabled = True
        Me.lbTrials.Items.AddRange(New Object() {resources.GetString("lbTrials.Items"), resources.GetString("lbTrials.Items1"), resources.GetString("lbTrials.Items2")})
        Me.lbTrials.Name = "lbTrials"
        '
        'ConditionTrialsPicker
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ConditionTrialsPicker"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.grpTrials.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents btnAddTrial As System.Windows.Forms.Button
    Private WithEvents grpTrials As System.Windows.Forms.GroupBox
    Private WithEvents btnRemoveTrial As System.Windows.Forms.Button
    Private WithEvents lbTrials As System.Windows.Forms.ListBox

End Class
