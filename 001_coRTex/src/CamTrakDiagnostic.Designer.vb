<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CamTrakDiagnostic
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
        Me.m_btnFix = New System.Windows.Forms.Button
        Me.m_btnRun = New System.Windows.Forms.Button
        Me.m_StatusImage = New coRTex.MyPictureBox
        Me.m_lblName = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.m_lblType = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_btnFix
        '
        Me.m_btnFix.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_btnFix.AutoSize = True
        Me.m_btnFix.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.m_btnFix.Location = New System.Drawing.Point(51, 0)
        Me.m_btnFix.Margin = New System.Windows.Forms.Padding(0)
        Me.m_btnFix.Name = "m_btnFix"
        Me.m_btnFix.Size = New System.Drawing.Size(30, 23)
        Me.m_btnFix.TabIndex = 0
        Me.m_btnFix.Text = "Fix"
        Me.m_btnFix.UseVisualStyleBackColor = True
        '
        'm_btnRun
        '
        Me.m_btnRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_btnRun.AutoSize = True
        Me.m_btnRun.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.m_btnRun.Location = New System.Drawing.Point(3, 0)
        Me.m_btnRun.Margin = New System.Windows.Forms.Padding(0)
        Me.m_btnRun.Name = "m_btnRun"
        Me.m_btnRun.Size = New System.Drawing.Size(48, 23)
        Me.m_btnRun.TabIndex = 1
        Me.m_btnRun.Text = "Check"
        Me.m_btnRun.UseVisualStyleBackColor = True
        '
        'm_StatusImage
        '
        Me.m_StatusImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_StatusImage.Location = New System.Drawing.Point(81, 4)
        Me.m_StatusImage.Margin = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.m_StatusImage.Name = "m_StatusImage"
        Me.m_StatusImage.Size = New System.Drawing.Size(16, 16)
        Me.m_StatusImage.TabIndex = 2
        Me.m_StatusImage.TabStop = False
        '
        'm_lblName
        '
        Me.m_lblName.AutoSize = True
        Me.m_lblName.Dock = System.Windows.Forms.DockStyle.Right
        Me.m_lblName.Location = New System.Drawing.Point(94, 4)
        Me.m_lblName.Margin = New System.Windows.Forms.Padding(1, 4, 0, 0)
        Me.m_lblName.Name = "m_lblName"
        Me.m_lblName.Size = New System.Drawing.Size(68, 20)
        Me.m_lblName.TabIndex = 3
        Me.m_lblName.Text = "<DYNAMIC>"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblType, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(259, 24)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.m_btnFix, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.m_btnRun, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.m_StatusImage, 2, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(162, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(97, 24)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'm_lblType
        '
        Me.m_lblType.AutoSize = True
        Me.m_lblType.Dock = System.Windows.Forms.DockStyle.Left
        Me.m_lblType.Location = New System.Drawing.Point(1, 4)
        Me.m_lblType.Margin = New System.Windows.Forms.Padding(1, 4, 0, 0)
        Me.m_lblType.Name = "m_lblType"
        Me.m_lblType.Size = New System.Drawing.Size(0, 20)
        Me.m_lblType.TabIndex = 4
        '
        'CamTrakDiagnostic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CamTrakDiagnostic"
        Me.Size = New System.Drawing.Size(259, 24)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_btnFix As System.Windows.Forms.Button
    Private WithEvents m_btnRun As System.Windows.Forms.Button
    Private WithEvents m_lblName As System.Windows.Forms.Label
    Private WithEvents m_StatusImage As coRTex.MyPictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_lblType As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel

End Class
