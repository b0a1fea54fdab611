Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InsightPopup
    Inherits SmartForm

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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InsightPopup))
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picSolidBoxGreen = New System.Windows.Forms.PictureBox()
        Me.picNext6 = New System.Windows.Forms.PictureBox()
        Me.picEmptyBoxGreen = New System.Windows.Forms.PictureBox()
        Me.picNext5 = New System.Windows.Forms.PictureBox()
        Me.picSolidBoxRed = New System.Windows.Forms.PictureBox()
        Me.picNext4 = New System.Windows.Forms.PictureBox()
        Me.picEmptyBoxRed = New System.Windows.Forms.PictureBox()
        Me.picNext3 = New System.Windows.Forms.PictureBox()
        Me.picArrowClose = New System.Windows.Forms.PictureBox()
        Me.picNext2 = New System.Windows.Forms.PictureBox()
        Me.picArrowUp = New System.Windows.Forms.PictureBox()
        Me.picNext1 = New System.Windows.Forms.PictureBox()
        Me.picDownArrow = New System.Windows.Forms.PictureBox()
        Me.tabs = New System.Windows.Forms.TabControl()
        Me.tabDirections = New System.Windows.Forms.TabPage()
        Me.txtDirections = New System.Windows.Forms.RichTextBox()
        Me.tabTrouble = New System.Windows.Forms.TabPage()
        Me.txtTrouble = New System.Windows.Forms.RichTextBox()
        Me.picRemote = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSolidBoxGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmptyBoxGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSolidBoxRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEmptyBoxRed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picArrowUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDownArrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabs.SuspendLayout()
        Me.tabDirections.SuspendLayout()
        Me.tabTrouble.SuspendLayout()
        CType(Me.picRemote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Image = My.Resources.Resources.Spectacles
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.Resources.ArrowRight
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'picSolidBoxGreen
        '
        resources.ApplyResources(Me.picSolidBoxGreen, "picSolidBoxGreen")
        Me.picSolidBoxGreen.Image = My.Resources.Resources.Insight7
        Me.picSolidBoxGreen.Name = "picSolidBoxGreen"
        Me.picSolidBoxGreen.TabStop = False
        '
        'picNext6
        '
        resources.ApplyResources(Me.picNext6, "picNext6")
        Me.picNext6.Image = My.Resources.Resources.ArrowRight
        Me.picNext6.Name = "picNext6"
        Me.picNext6.TabStop = False
        '
        'picEmptyBoxGreen
        '
        resources.ApplyResources(Me.picEmptyBoxGreen, "picEmptyBoxGreen")
        Me.picEmptyBoxGreen.Image = My.Resources.Resources.Insight6
        Me.picEmptyBoxGreen.Name = "picEmptyBoxGreen"
        Me.picEmptyBoxGreen.TabStop = False
        '
        'picNext5
        '
        resources.ApplyResources(Me.picNext5, "picNext5")
        Me.picNext5.Image = My.Resources.Resources.ArrowRight
        Me.picNext5.Name = "picNext5"
        Me.picNext5.TabStop = False
        '
        'picSolidBoxRed
        '
        resources.ApplyResources(Me.picSolidBoxRed, "picSolidBoxRed")
        Me.picSolidBoxRed.Image = My.Resources.Resources.Insight5
        Me.picSolidBoxRed.Name = "picSolidBoxRed"
        Me.picSolidBoxRed.TabStop = False
        '
        'picNext4
        '
        resources.ApplyResources(Me.picNext4, "picNext4")
        Me.picNext4.Image = My.Resources.Resources.ArrowRight
        Me.picNext4.Name = "picNext4"
        Me.picNext4.TabStop = False
        '
        'picEmptyBoxRed
        '
        resources.ApplyResources(Me.picEmptyBoxRed, "picEmptyBoxRed")
        Me.picEmptyBoxRed.Image = My.Resources.Resources.Insight4
        Me.picEmptyBoxRed.Name = "picEmptyBoxRed"
        Me.picEmptyBoxRed.TabStop = False
        '
        'picNext3
        '
        resources.ApplyResources(Me.picNext3, "picNext3")
        Me.picNext3.Image = My.Resources.Resources.ArrowRight
        Me.picNext3.Name = "picNext3"
        Me.picNext3.TabStop = False
        '
        'picArrowClose
        '
        resources.ApplyResources(Me.picArrowClose, "picArrowClose")
        Me.picArrowClose.Image = My.Resources.Resources.Insight3
        Me.picArrowClose.Name = "picArrowClose"
        Me.picArrowClose.TabStop = False
        '
        'picNext2
        '
        resources.ApplyResources(Me.picNext2, "picNext2")
        Me.picNext2.Image = My.Resources.Resources.ArrowRight
        Me.picNext2.Name = "picNext2"
        Me.picNext2.TabStop = False
        '
        'picArrowUp
        '
        resources.ApplyResources(Me.picArrowUp, "picArrowUp")
        Me.picArrowUp.Image = My.Resources.Resources.Insight2
        Me.picArrowUp.Name = "picArrowUp"
        Me.picArrowUp.TabStop = False
        '
        'picNext1
        '
        resources.ApplyResources(Me.picNext1, "picNext1")
        Me.picNext1.Image = My.Resources.Resources.ArrowRight
        Me.picNext1.Name = "picNext1"
        Me.picNext1.TabStop = False
        '
        'picDownArrow
        '
        resources.ApplyResources(Me.picDownArrow, "picDownArrow")
        Me.picDownArrow.Image = My.Resources.Resources.Insight1
        Me.picDownArrow.Name = "picDownArrow"
        Me.picDownArrow.TabStop = False
        '
        'tabs
        '
        resources.ApplyResources(Me.tabs, "tabs")
        Me.tabs.Controls.Add(Me.tabDirections)
        Me.tabs.Controls.Add(Me.tabTrouble)
        Me.tabs.Name = "tabs"
        Me.tabs.SelectedIndex = 0
        '
        'tabDirections
        '
        Me.tabDirections.BackColor = System.Drawing.SystemColors.Control
        Me.tabDirections.Controls.Add(Me.txtDirections)
        resources.ApplyResources(Me.tabDirections, "tabDirections")
        Me.tabDirections.Name = "tabDirections"
        '
        'txtDirections
        '
        Me.txtDirections.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDirections, "txtDirections")
        Me.txtDirections.Name = "txtDirections"
        Me.txtDirections.ReadOnly = True
        '
        'tabTrouble
        '
        Me.tabTrouble.BackColor = System.Drawing.SystemColors.Control
        Me.tabTrouble.Controls.Add(Me.txtTrouble)
        resources.ApplyResources(Me.tabTrouble, "tabTrouble")
        Me.tabTrouble.Name = "tabTrouble"
        '
        'txtTrouble
        '
        Me.txtTrouble.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTrouble, "txtTrouble")
        Me.txtTrouble.Name = "txtTrouble"
        Me.txtTrouble.ReadOnly = True
        '
        'picRemote
        '
        Me.picRemote.BackgroundImage = My.Resources.Resources.InsightFocusingRemote
        resources.ApplyResources(Me.picRemote, "picRemote")
        Me.picRemote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRemote.Name = "picRemote"
        Me.picRemote.TabStop = False
        '
        'InsightPopup
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picSolidBoxGreen)
        Me.Controls.Add(Me.picNext6)
        Me.Controls.Add(Me.picEmptyBoxGreen)
        Me.Controls.Add(Me.picNext5)
        Me.Controls.Add(Me.picSolidBoxRed)
        Me.Controls.Add(Me.picNext4)
        Me.Controls.Add(Me.picEmptyBoxRed)
        Me.Controls.Add(Me.picNext3)
        Me.Controls.Add(Me.picArrowClose)
        Me.Controls.Add(Me.picNext2)
        Me.Controls.Add(Me.picArrowUp)
        Me.Controls.Add(Me.picNext1)
        Me.Controls.Add(Me.picDownArrow)
        Me.Controls.Add(Me.tabs)
        Me.Controls.Add(Me.picRemote)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MainFormAsParent = False
        Me.MaximizeBox = False
        Me.Name = "InsightPopup"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSolidBoxGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmptyBoxGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSolidBoxRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEmptyBoxRed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picArrowUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDownArrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabs.ResumeLayout(False)
        Me.tabDirections.ResumeLayout(False)
        Me.tabTrouble.ResumeLayout(False)
        CType(Me.picRemote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents tabs As TabControl
    Private WithEvents tabTrouble As TabPage
    Private WithEvents txtTrouble As RichTextBox
    Private WithEvents tabDirections As TabPage
    Private WithEvents txtDirections As RichTextBox
    Private WithEvents picDownArrow As PictureBox
    Private WithEvents picRemote As PictureBox
    Private WithEvents picNext1 As PictureBox
    Private WithEvents picArrowUp As PictureBox
    Private WithEvents picNext2 As PictureBox
    Private WithEvents picArrowClose As PictureBox
    Private WithEvents picNext3 As PictureBox
    Private WithEvents picEmptyBoxRed As PictureBox
    Private WithEvents picSolidBoxGreen As PictureBox
    Private WithEvents picNext6 As PictureBox
    Private WithEvents picEmptyBoxGreen As PictureBox
    Private WithEvents picNext5 As PictureBox
    Private WithEvents picSolidBoxRed As PictureBox
    Private WithEvents picNext4 As PictureBox
    Private WithEvents PictureBox1 As PictureBox
    Private WithEvents PictureBox2 As PictureBox
End Class
