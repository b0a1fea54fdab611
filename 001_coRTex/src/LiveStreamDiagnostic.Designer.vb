<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LiveStreamDiagnostic
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveStreamDiagnostic))
        Me.m_btn2 = New System.Windows.Forms.Button()
        Me.m_btn1 = New System.Windows.Forms.Button()
        Me.m_lblName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.m_StatusImage = New coRTex.MyPictureBox()
        Me.m_btn3 = New System.Windows.Forms.Button()
        Me.m_lblType = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'm_btn2
        '
        resources.ApplyResources(Me.m_btn2, "m_btn2")
        Me.m_btn2.Name = "m_btn2"
        Me.m_btn2.UseVisualStyleBackColor = True
        '
        'm_btn1
        '
        resources.ApplyResources(Me.m_btn1, "m_btn1")
        Me.m_btn1.Name = "m_btn1"
        Me.m_btn1.UseVisualStyleBackColor = True
        '
        'm_lblName
        '
        resources.ApplyResources(Me.m_lblName, "m_lblName")
        Me.m_lblName.Name = "m_lblName"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.m_lblType, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.m_StatusImage, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.m_btn1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.m_btn2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.m_btn3, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'm_StatusImage
        '
        resources.ApplyResources(Me.m_StatusImage, "m_StatusImage")
        Me.m_StatusImage.Name = "m_StatusImage"
        Me.m_StatusImage.TabStop = False
        '
        'm_btn3
        '
        resources.ApplyResources(Me.m_btn3, "m_btn3")
        Me.m_btn3.Name = "m_btn3"
        Me.m_btn3.UseVisualStyleBackColor = True
        '
        'm_lblType
        '
        resources.ApplyResources(Me.m_lblType, "m_lblType")
        Me.m_lblType.Name = "m_lblType"
        '
        'LiveStreamDiagnostic
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "LiveStreamDiagnostic"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents m_btn2 As System.Windows.Forms.Button
    Private WithEvents m_btn1 As System.Windows.Forms.Button
    Private WithEvents m_lblName As System.Windows.Forms.Label
    Private WithEvents m_StatusImage As coRTex.MyPictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_lblType As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents m_btn3 As System.Windows.Forms.Button
End Class
