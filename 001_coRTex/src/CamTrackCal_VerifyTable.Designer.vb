<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrackCal_VerifyTable
    Inherits coRTex.SmartForm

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
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CamTrackCal_VerifyTable))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblCurZoom = New System.Windows.Forms.Label()
        Me.lblCurFocus = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnAdjust = New System.Windows.Forms.Button()
        Me.btnOkay = New System.Windows.Forms.Button()
        Me.CalGrid = New coRTex.CamTrackCalGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        resources.ApplyResources(Label2, "Label2")
        Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Label3, "Label3")
        Label3.Name = "Label3"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.lblCurZoom)
        Me.GroupBox2.Controls.Add(Label2)
        Me.GroupBox2.Controls.Add(Label3)
        Me.GroupBox2.Controls.Add(Me.lblCurFocus)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblCurZoom
        '
        resources.ApplyResources(Me.lblCurZoom, "lblCurZoom")
        Me.lblCurZoom.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurZoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurZoom.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCurZoom.Name = "lblCurZoom"
        '
        'lblCurFocus
        '
        resources.ApplyResources(Me.lblCurFocus, "lblCurFocus")
        Me.lblCurFocus.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurFocus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurFocus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCurFocus.Name = "lblCurFocus"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'btnAdjust
        '
        resources.ApplyResources(Me.btnAdjust, "btnAdjust")
        Me.btnAdjust.Name = "btnAdjust"
        Me.btnAdjust.UseVisualStyleBackColor = True
        '
        'btnOkay
        '
        resources.ApplyResources(Me.btnOkay, "btnOkay")
        Me.btnOkay.Name = "btnOkay"
        Me.btnOkay.UseVisualStyleBackColor = True
        '
        'CalGrid
        '
        resources.ApplyResources(Me.CalGrid, "CalGrid")
        Me.CalGrid.IsInCalWizard = False
        Me.CalGrid.Name = "CalGrid"
        Me.CalGrid.ShowDeleteColumn = False
        Me.CalGrid.ShowInfoColumn = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CalGrid, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAdjust)
        Me.Panel1.Controls.Add(Me.btnOkay)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'CamTrackCal_VerifyTable
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "CamTrackCal_VerifyTable"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents lblCurZoom As System.Windows.Forms.Label
    Private WithEvents lblCurFocus As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents btnAdjust As System.Windows.Forms.Button
    Private WithEvents btnOkay As System.Windows.Forms.Button
    Private WithEvents CalGrid As CamTrackCalGrid
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
