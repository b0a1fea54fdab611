<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HotKeysForm
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HotKeysForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelKeys = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ModifiersGroup = New System.Windows.Forms.GroupBox()
        Me.CtrlCheckBox = New System.Windows.Forms.CheckBox()
        Me.AltCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShiftCheckBox = New System.Windows.Forms.CheckBox()
        Me.But_Restore_Defaults = New System.Windows.Forms.Button()
        Me.HotKey_PgDn = New coRTex.HotKey()
        Me.HotKey_PgUp = New coRTex.HotKey()
        Me.HotKey_Space = New coRTex.HotKey()
        Me.HotKey_GreaterThan = New coRTex.HotKey()
        Me.HotKey_LessThan = New coRTex.HotKey()
        Me.HotKey_M = New coRTex.HotKey()
        Me.HotKey_N = New coRTex.HotKey()
        Me.HotKey_B = New coRTex.HotKey()
        Me.HotKey_V = New coRTex.HotKey()
        Me.HotKey_C = New coRTex.HotKey()
        Me.HotKey_X = New coRTex.HotKey()
        Me.HotKey_Z = New coRTex.HotKey()
        Me.HotKey_L = New coRTex.HotKey()
        Me.HotKey_K = New coRTex.HotKey()
        Me.HotKey_J = New coRTex.HotKey()
        Me.HotKey_H = New coRTex.HotKey()
        Me.HotKey_G = New coRTex.HotKey()
        Me.HotKey_F = New coRTex.HotKey()
        Me.HotKey_D = New coRTex.HotKey()
        Me.HotKey_S = New coRTex.HotKey()
        Me.HotKey_A = New coRTex.HotKey()
        Me.HotKey_P = New coRTex.HotKey()
        Me.HotKey_O = New coRTex.HotKey()
        Me.HotKey_I = New coRTex.HotKey()
        Me.HotKey_U = New coRTex.HotKey()
        Me.HotKey_Y = New coRTex.HotKey()
        Me.HotKey_T = New coRTex.HotKey()
        Me.HotKey_R = New coRTex.HotKey()
        Me.HotKey_E = New coRTex.HotKey()
        Me.HotKey_W = New coRTex.HotKey()
        Me.HotKey_Q = New coRTex.HotKey()
        Me.HotKey_0 = New coRTex.HotKey()
        Me.HotKey_9 = New coRTex.HotKey()
        Me.HotKey_8 = New coRTex.HotKey()
        Me.HotKey_7 = New coRTex.HotKey()
        Me.HotKey_6 = New coRTex.HotKey()
        Me.HotKey_5 = New coRTex.HotKey()
        Me.HotKey_4 = New coRTex.HotKey()
        Me.HotKey_3 = New coRTex.HotKey()
        Me.HotKey_2 = New coRTex.HotKey()
        Me.HotKey_1 = New coRTex.HotKey()
        Me.HotKey_F12 = New coRTex.HotKey()
        Me.HotKey_F11 = New coRTex.HotKey()
        Me.HotKey_F10 = New coRTex.HotKey()
        Me.HotKey_F9 = New coRTex.HotKey()
        Me.HotKey_F8 = New coRTex.HotKey()
        Me.HotKey_F7 = New coRTex.HotKey()
        Me.HotKey_F6 = New coRTex.HotKey()
        Me.HotKey_F5 = New coRTex.HotKey()
        Me.HotKey_F4 = New coRTex.HotKey()
        Me.HotKey_F3 = New coRTex.HotKey()
        Me.HotKey_F2 = New coRTex.HotKey()
        Me.HotKey_F1 = New coRTex.HotKey()
        Me.HotKey_Esc = New coRTex.HotKey()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelKeys.SuspendLayout()
        Me.ModifiersGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelKeys
        '
        resources.ApplyResources(Me.PanelKeys, "PanelKeys")
        Me.PanelKeys.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelKeys.Controls.Add(Me.Label2)
        Me.PanelKeys.Controls.Add(Me.ModifiersGroup)
        Me.PanelKeys.Controls.Add(Me.But_Restore_Defaults)
        Me.PanelKeys.Controls.Add(Me.HotKey_PgDn)
        Me.PanelKeys.Controls.Add(Me.HotKey_PgUp)
        Me.PanelKeys.Controls.Add(Me.HotKey_Space)
        Me.PanelKeys.Controls.Add(Me.HotKey_GreaterThan)
        Me.PanelKeys.Controls.Add(Me.HotKey_LessThan)
        Me.PanelKeys.Controls.Add(Me.HotKey_M)
        Me.PanelKeys.Controls.Add(Me.HotKey_N)
        Me.PanelKeys.Controls.Add(Me.HotKey_B)
        Me.PanelKeys.Controls.Add(Me.HotKey_V)
        Me.PanelKeys.Controls.Add(Me.HotKey_C)
        Me.PanelKeys.Controls.Add(Me.HotKey_X)
        Me.PanelKeys.Controls.Add(Me.HotKey_Z)
        Me.PanelKeys.Controls.Add(Me.HotKey_L)
        Me.PanelKeys.Controls.Add(Me.HotKey_K)
        Me.PanelKeys.Controls.Add(Me.HotKey_J)
        Me.PanelKeys.Controls.Add(Me.HotKey_H)
        Me.PanelKeys.Controls.Add(Me.HotKey_G)
        Me.PanelKeys.Controls.Add(Me.HotKey_F)
        Me.PanelKeys.Controls.Add(Me.HotKey_D)
        Me.PanelKeys.Controls.Add(Me.HotKey_S)
        Me.PanelKeys.Controls.Add(Me.HotKey_A)
        Me.PanelKeys.Controls.Add(Me.HotKey_P)
        Me.PanelKeys.Controls.Add(Me.HotKey_O)
        Me.PanelKeys.Controls.Add(Me.HotKey_I)
        Me.PanelKeys.Controls.Add(Me.HotKey_U)
        Me.PanelKeys.Controls.Add(Me.HotKey_Y)
        Me.PanelKeys.Controls.Add(Me.HotKey_T)
        Me.PanelKeys.Controls.Add(Me.HotKey_R)
        Me.PanelKeys.Controls.Add(Me.HotKey_E)
        Me.PanelKeys.Controls.Add(Me.HotKey_W)
        Me.PanelKeys.Controls.Add(Me.HotKey_Q)
        Me.PanelKeys.Controls.Add(Me.HotKey_0)
        Me.PanelKeys.Controls.Add(Me.HotKey_9)
        Me.PanelKeys.Controls.Add(Me.HotKey_8)
        Me.PanelKeys.Controls.Add(Me.HotKey_7)
        Me.PanelKeys.Controls.Add(Me.HotKey_6)
        Me.PanelKeys.Controls.Add(Me.HotKey_5)
        Me.PanelKeys.Controls.Add(Me.HotKey_4)
        Me.PanelKeys.Controls.Add(Me.HotKey_3)
        Me.PanelKeys.Controls.Add(Me.HotKey_2)
        Me.PanelKeys.Controls.Add(Me.HotKey_1)
        Me.PanelKeys.Controls.Add(Me.HotKey_F12)
        Me.PanelKeys.Controls.Add(Me.HotKey_F11)
        Me.PanelKeys.Controls.Add(Me.HotKey_F10)
        Me.PanelKeys.Controls.Add(Me.HotKey_F9)
        Me.PanelKeys.Controls.Add(Me.HotKey_F8)
        Me.PanelKeys.Controls.Add(Me.HotKey_F7)
        Me.PanelKeys.Controls.Add(Me.HotKey_F6)
        Me.PanelKeys.Controls.Add(Me.HotKey_F5)
        Me.PanelKeys.Controls.Add(Me.HotKey_F4)
        Me.PanelKeys.Controls.Add(Me.HotKey_F3)
        Me.PanelKeys.Controls.Add(Me.HotKey_F2)
        Me.PanelKeys.Controls.Add(Me.HotKey_F1)
        Me.PanelKeys.Controls.Add(Me.HotKey_Esc)
        Me.PanelKeys.Controls.Add(Me.Label1)
        Me.PanelKeys.Name = "PanelKeys"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'ModifiersGroup
        '
        Me.ModifiersGroup.Controls.Add(Me.CtrlCheckBox)
        Me.ModifiersGroup.Controls.Add(Me.AltCheckBox)
        Me.ModifiersGroup.Controls.Add(Me.ShiftCheckBox)
        resources.ApplyResources(Me.ModifiersGroup, "ModifiersGroup")
        Me.ModifiersGroup.Name = "ModifiersGroup"
        Me.ModifiersGroup.TabStop = False
        '
        'CtrlCheckBox
        '
        resources.ApplyResources(Me.CtrlCheckBox, "CtrlCheckBox")
        Me.CtrlCheckBox.Name = "CtrlCheckBox"
        Me.CtrlCheckBox.UseVisualStyleBackColor = True
        '
        'AltCheckBox
        '
        resources.ApplyResources(Me.AltCheckBox, "AltCheckBox")
        Me.AltCheckBox.Name = "AltCheckBox"
        Me.AltCheckBox.UseVisualStyleBackColor = True
        '
        'ShiftCheckBox
        '
        resources.ApplyResources(Me.ShiftCheckBox, "ShiftCheckBox")
        Me.ShiftCheckBox.Name = "ShiftCheckBox"
        Me.ShiftCheckBox.UseVisualStyleBackColor = True
        '
        'But_Restore_Defaults
        '
        Me.But_Restore_Defaults.BackColor = System.Drawing.SystemColors.Control
        Me.But_Restore_Defaults.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.But_Restore_Defaults, "But_Restore_Defaults")
        Me.But_Restore_Defaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.But_Restore_Defaults.Name = "But_Restore_Defaults"
        Me.But_Restore_Defaults.UseVisualStyleBackColor = False
        '
        'HotKey_PgDn
        '
        Me.HotKey_PgDn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_PgDn.Fixed = False
        Me.HotKey_PgDn.KeyCode = System.Windows.Forms.Keys.Next
        resources.ApplyResources(Me.HotKey_PgDn, "HotKey_PgDn")
        Me.HotKey_PgDn.Name = "HotKey_PgDn"
        Me.HotKey_PgDn.TaskName = "Next Camera"
        Me.HotKey_PgDn.TaskNameAlt = "NONE"
        Me.HotKey_PgDn.TaskNameCtrl = "NONE"
        Me.HotKey_PgDn.TaskNameCtrlAlt = "NONE"
        Me.HotKey_PgDn.TaskNameCtrlShift = "NONE"
        Me.HotKey_PgDn.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_PgDn.TaskNameShift = "NONE"
        Me.HotKey_PgDn.TaskNameShiftAlt = "NONE"
        '
        'HotKey_PgUp
        '
        Me.HotKey_PgUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_PgUp.Fixed = False
        Me.HotKey_PgUp.KeyCode = System.Windows.Forms.Keys.Prior
        resources.ApplyResources(Me.HotKey_PgUp, "HotKey_PgUp")
        Me.HotKey_PgUp.Name = "HotKey_PgUp"
        Me.HotKey_PgUp.TaskName = "Prev Camera"
        Me.HotKey_PgUp.TaskNameAlt = "NONE"
        Me.HotKey_PgUp.TaskNameCtrl = "NONE"
        Me.HotKey_PgUp.TaskNameCtrlAlt = "NONE"
        Me.HotKey_PgUp.TaskNameCtrlShift = "NONE"
        Me.HotKey_PgUp.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_PgUp.TaskNameShift = "NONE"
        Me.HotKey_PgUp.TaskNameShiftAlt = "NONE"
        '
        'HotKey_Space
        '
        Me.HotKey_Space.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_Space.Fixed = False
        Me.HotKey_Space.KeyCode = System.Windows.Forms.Keys.Space
        resources.ApplyResources(Me.HotKey_Space, "HotKey_Space")
        Me.HotKey_Space.Name = "HotKey_Space"
        Me.HotKey_Space.TaskName = "Toggle One Pane"
        Me.HotKey_Space.TaskNameAlt = "NONE"
        Me.HotKey_Space.TaskNameCtrl = "NONE"
        Me.HotKey_Space.TaskNameCtrlAlt = "NONE"
        Me.HotKey_Space.TaskNameCtrlShift = "NONE"
        Me.HotKey_Space.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_Space.TaskNameShift = "NONE"
        Me.HotKey_Space.TaskNameShiftAlt = "NONE"
        '
        'HotKey_GreaterThan
        '
        Me.HotKey_GreaterThan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_GreaterThan.Fixed = False
        Me.HotKey_GreaterThan.KeyCode = System.Windows.Forms.Keys.OemPeriod
        resources.ApplyResources(Me.HotKey_GreaterThan, "HotKey_GreaterThan")
        Me.HotKey_GreaterThan.Name = "HotKey_GreaterThan"
        Me.HotKey_GreaterThan.TaskName = "Play->"
        Me.HotKey_GreaterThan.TaskNameAlt = "NONE"
        Me.HotKey_GreaterThan.TaskNameCtrl = "NONE"
        Me.HotKey_GreaterThan.TaskNameCtrlAlt = "NONE"
        Me.HotKey_GreaterThan.TaskNameCtrlShift = "NONE"
        Me.HotKey_GreaterThan.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_GreaterThan.TaskNameShift = "NONE"
        Me.HotKey_GreaterThan.TaskNameShiftAlt = "NONE"
        '
        'HotKey_LessThan
        '
        Me.HotKey_LessThan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_LessThan.Fixed = False
        Me.HotKey_LessThan.KeyCode = System.Windows.Forms.Keys.Oemcomma
        resources.ApplyResources(Me.HotKey_LessThan, "HotKey_LessThan")
        Me.HotKey_LessThan.Name = "HotKey_LessThan"
        Me.HotKey_LessThan.TaskName = "<-Play"
        Me.HotKey_LessThan.TaskNameAlt = "NONE"
        Me.HotKey_LessThan.TaskNameCtrl = "NONE"
        Me.HotKey_LessThan.TaskNameCtrlAlt = "NONE"
        Me.HotKey_LessThan.TaskNameCtrlShift = "NONE"
        Me.HotKey_LessThan.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_LessThan.TaskNameShift = "NONE"
        Me.HotKey_LessThan.TaskNameShiftAlt = "NONE"
        '
        'HotKey_M
        '
        Me.HotKey_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_M.Fixed = False
        Me.HotKey_M.KeyCode = System.Windows.Forms.Keys.M
        resources.ApplyResources(Me.HotKey_M, "HotKey_M")
        Me.HotKey_M.Name = "HotKey_M"
        Me.HotKey_M.TaskName = "Smooth"
        Me.HotKey_M.TaskNameAlt = "NONE"
        Me.HotKey_M.TaskNameCtrl = "NONE"
        Me.HotKey_M.TaskNameCtrlAlt = "NONE"
        Me.HotKey_M.TaskNameCtrlShift = "NONE"
        Me.HotKey_M.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_M.TaskNameShift = "NONE"
        Me.HotKey_M.TaskNameShiftAlt = "NONE"
        '
        'HotKey_N
        '
        Me.HotKey_N.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_N.Fixed = False
        Me.HotKey_N.KeyCode = System.Windows.Forms.Keys.N
        resources.ApplyResources(Me.HotKey_N, "HotKey_N")
        Me.HotKey_N.Name = "HotKey_N"
        Me.HotKey_N.TaskName = "Search for Next"
        Me.HotKey_N.TaskNameAlt = "NONE"
        Me.HotKey_N.TaskNameCtrl = "Search for Previous"
        Me.HotKey_N.TaskNameCtrlAlt = "NONE"
        Me.HotKey_N.TaskNameCtrlShift = "NONE"
        Me.HotKey_N.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_N.TaskNameShift = "NONE"
        Me.HotKey_N.TaskNameShiftAlt = "NONE"
        '
        'HotKey_B
        '
        Me.HotKey_B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_B.Fixed = False
        Me.HotKey_B.KeyCode = System.Windows.Forms.Keys.B
        resources.ApplyResources(Me.HotKey_B, "HotKey_B")
        Me.HotKey_B.Name = "HotKey_B"
        Me.HotKey_B.TaskName = "Toggle Record"
        Me.HotKey_B.TaskNameAlt = "NONE"
        Me.HotKey_B.TaskNameCtrl = "NONE"
        Me.HotKey_B.TaskNameCtrlAlt = "NONE"
        Me.HotKey_B.TaskNameCtrlShift = "NONE"
        Me.HotKey_B.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_B.TaskNameShift = "NONE"
        Me.HotKey_B.TaskNameShiftAlt = "NONE"
        '
        'HotKey_V
        '
        Me.HotKey_V.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_V.Fixed = False
        Me.HotKey_V.KeyCode = System.Windows.Forms.Keys.V
        resources.ApplyResources(Me.HotKey_V, "HotKey_V")
        Me.HotKey_V.Name = "HotKey_V"
        Me.HotKey_V.TaskName = "Virtual Join"
        Me.HotKey_V.TaskNameAlt = "NONE"
        Me.HotKey_V.TaskNameCtrl = "Paste"
        Me.HotKey_V.TaskNameCtrlAlt = "NONE"
        Me.HotKey_V.TaskNameCtrlShift = "NONE"
        Me.HotKey_V.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_V.TaskNameShift = "NONE"
        Me.HotKey_V.TaskNameShiftAlt = "NONE"
        '
        'HotKey_C
        '
        Me.HotKey_C.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_C.Fixed = False
        Me.HotKey_C.KeyCode = System.Windows.Forms.Keys.C
        resources.ApplyResources(Me.HotKey_C, "HotKey_C")
        Me.HotKey_C.Name = "HotKey_C"
        Me.HotKey_C.TaskName = "Cubic Join"
        Me.HotKey_C.TaskNameAlt = "NONE"
        Me.HotKey_C.TaskNameCtrl = "Copy"
        Me.HotKey_C.TaskNameCtrlAlt = "NONE"
        Me.HotKey_C.TaskNameCtrlShift = "NONE"
        Me.HotKey_C.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_C.TaskNameShift = "NONE"
        Me.HotKey_C.TaskNameShiftAlt = "NONE"
        '
        'HotKey_X
        '
        Me.HotKey_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_X.Fixed = False
        Me.HotKey_X.KeyCode = System.Windows.Forms.Keys.X
        resources.ApplyResources(Me.HotKey_X, "HotKey_X")
        Me.HotKey_X.Name = "HotKey_X"
        Me.HotKey_X.TaskName = "Cut"
        Me.HotKey_X.TaskNameAlt = "NONE"
        Me.HotKey_X.TaskNameCtrl = "Cut"
        Me.HotKey_X.TaskNameCtrlAlt = "NONE"
        Me.HotKey_X.TaskNameCtrlShift = "NONE"
        Me.HotKey_X.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_X.TaskNameShift = "NONE"
        Me.HotKey_X.TaskNameShiftAlt = "NONE"
        '
        'HotKey_Z
        '
        Me.HotKey_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_Z.Fixed = False
        Me.HotKey_Z.KeyCode = System.Windows.Forms.Keys.Z
        resources.ApplyResources(Me.HotKey_Z, "HotKey_Z")
        Me.HotKey_Z.Name = "HotKey_Z"
        Me.HotKey_Z.TaskName = "Undo"
        Me.HotKey_Z.TaskNameAlt = "NONE"
        Me.HotKey_Z.TaskNameCtrl = "Undo"
        Me.HotKey_Z.TaskNameCtrlAlt = "NONE"
        Me.HotKey_Z.TaskNameCtrlShift = "NONE"
        Me.HotKey_Z.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_Z.TaskNameShift = "NONE"
        Me.HotKey_Z.TaskNameShiftAlt = "NONE"
        '
        'HotKey_L
        '
        Me.HotKey_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_L.Fixed = False
        Me.HotKey_L.KeyCode = System.Windows.Forms.Keys.L
        resources.ApplyResources(Me.HotKey_L, "HotKey_L")
        Me.HotKey_L.Name = "HotKey_L"
        Me.HotKey_L.TaskName = "Linear Join"
        Me.HotKey_L.TaskNameAlt = "NONE"
        Me.HotKey_L.TaskNameCtrl = "NONE"
        Me.HotKey_L.TaskNameCtrlAlt = "NONE"
        Me.HotKey_L.TaskNameCtrlShift = "NONE"
        Me.HotKey_L.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_L.TaskNameShift = "NONE"
        Me.HotKey_L.TaskNameShiftAlt = "NONE"
        '
        'HotKey_K
        '
        Me.HotKey_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_K.Fixed = False
        Me.HotKey_K.KeyCode = System.Windows.Forms.Keys.K
        resources.ApplyResources(Me.HotKey_K, "HotKey_K")
        Me.HotKey_K.Name = "HotKey_K"
        Me.HotKey_K.TaskName = "Zoom Selected"
        Me.HotKey_K.TaskNameAlt = "NONE"
        Me.HotKey_K.TaskNameCtrl = "NONE"
        Me.HotKey_K.TaskNameCtrlAlt = "NONE"
        Me.HotKey_K.TaskNameCtrlShift = "NONE"
        Me.HotKey_K.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_K.TaskNameShift = "NONE"
        Me.HotKey_K.TaskNameShiftAlt = "NONE"
        '
        'HotKey_J
        '
        Me.HotKey_J.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_J.Fixed = False
        Me.HotKey_J.KeyCode = System.Windows.Forms.Keys.J
        resources.ApplyResources(Me.HotKey_J, "HotKey_J")
        Me.HotKey_J.Name = "HotKey_J"
        Me.HotKey_J.TaskName = "Zoom All"
        Me.HotKey_J.TaskNameAlt = "NONE"
        Me.HotKey_J.TaskNameCtrl = "NONE"
        Me.HotKey_J.TaskNameCtrlAlt = "NONE"
        Me.HotKey_J.TaskNameCtrlShift = "NONE"
        Me.HotKey_J.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_J.TaskNameShift = "NONE"
        Me.HotKey_J.TaskNameShiftAlt = "NONE"
        '
        'HotKey_H
        '
        Me.HotKey_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_H.Fixed = False
        Me.HotKey_H.KeyCode = System.Windows.Forms.Keys.H
        resources.ApplyResources(Me.HotKey_H, "HotKey_H")
        Me.HotKey_H.Name = "HotKey_H"
        Me.HotKey_H.TaskName = "Panel Help"
        Me.HotKey_H.TaskNameAlt = "NONE"
        Me.HotKey_H.TaskNameCtrl = "Hot Keys Popup"
        Me.HotKey_H.TaskNameCtrlAlt = "NONE"
        Me.HotKey_H.TaskNameCtrlShift = "NONE"
        Me.HotKey_H.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_H.TaskNameShift = "NONE"
        Me.HotKey_H.TaskNameShiftAlt = "NONE"
        '
        'HotKey_G
        '
        Me.HotKey_G.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_G.Fixed = False
        Me.HotKey_G.KeyCode = System.Windows.Forms.Keys.G
        resources.ApplyResources(Me.HotKey_G, "HotKey_G")
        Me.HotKey_G.Name = "HotKey_G"
        Me.HotKey_G.TaskName = "Exchange"
        Me.HotKey_G.TaskNameAlt = "NONE"
        Me.HotKey_G.TaskNameCtrl = "NONE"
        Me.HotKey_G.TaskNameCtrlAlt = "NONE"
        Me.HotKey_G.TaskNameCtrlShift = "NONE"
        Me.HotKey_G.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_G.TaskNameShift = "NONE"
        Me.HotKey_G.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F
        '
        Me.HotKey_F.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F.Fixed = False
        Me.HotKey_F.KeyCode = System.Windows.Forms.Keys.F
        resources.ApplyResources(Me.HotKey_F, "HotKey_F")
        Me.HotKey_F.Name = "HotKey_F"
        Me.HotKey_F.TaskName = "Next Frame"
        Me.HotKey_F.TaskNameAlt = "NONE"
        Me.HotKey_F.TaskNameCtrl = "NONE"
        Me.HotKey_F.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F.TaskNameCtrlShift = "NONE"
        Me.HotKey_F.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F.TaskNameShift = "NONE"
        Me.HotKey_F.TaskNameShiftAlt = "NONE"
        '
        'HotKey_D
        '
        Me.HotKey_D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_D.Fixed = False
        Me.HotKey_D.KeyCode = System.Windows.Forms.Keys.D
        resources.ApplyResources(Me.HotKey_D, "HotKey_D")
        Me.HotKey_D.Name = "HotKey_D"
        Me.HotKey_D.TaskName = "Next Item"
        Me.HotKey_D.TaskNameAlt = "NONE"
        Me.HotKey_D.TaskNameCtrl = "NONE"
        Me.HotKey_D.TaskNameCtrlAlt = "NONE"
        Me.HotKey_D.TaskNameCtrlShift = "NONE"
        Me.HotKey_D.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_D.TaskNameShift = "NONE"
        Me.HotKey_D.TaskNameShiftAlt = "NONE"
        '
        'HotKey_S
        '
        Me.HotKey_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_S.Fixed = False
        Me.HotKey_S.KeyCode = System.Windows.Forms.Keys.S
        resources.ApplyResources(Me.HotKey_S, "HotKey_S")
        Me.HotKey_S.Name = "HotKey_S"
        Me.HotKey_S.TaskName = "Prev Frame"
        Me.HotKey_S.TaskNameAlt = "NONE"
        Me.HotKey_S.TaskNameCtrl = "NONE"
        Me.HotKey_S.TaskNameCtrlAlt = "NONE"
        Me.HotKey_S.TaskNameCtrlShift = "NONE"
        Me.HotKey_S.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_S.TaskNameShift = "NONE"
        Me.HotKey_S.TaskNameShiftAlt = "NONE"
        '
        'HotKey_A
        '
        Me.HotKey_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_A.Fixed = False
        Me.HotKey_A.KeyCode = System.Windows.Forms.Keys.A
        resources.ApplyResources(Me.HotKey_A, "HotKey_A")
        Me.HotKey_A.Name = "HotKey_A"
        Me.HotKey_A.TaskName = "All Items"
        Me.HotKey_A.TaskNameAlt = "NONE"
        Me.HotKey_A.TaskNameCtrl = "NONE"
        Me.HotKey_A.TaskNameCtrlAlt = "NONE"
        Me.HotKey_A.TaskNameCtrlShift = "NONE"
        Me.HotKey_A.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_A.TaskNameShift = "NONE"
        Me.HotKey_A.TaskNameShiftAlt = "NONE"
        '
        'HotKey_P
        '
        Me.HotKey_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_P.Fixed = False
        Me.HotKey_P.KeyCode = System.Windows.Forms.Keys.P
        resources.ApplyResources(Me.HotKey_P, "HotKey_P")
        Me.HotKey_P.Name = "HotKey_P"
        Me.HotKey_P.TaskName = "NONE"
        Me.HotKey_P.TaskNameAlt = "NONE"
        Me.HotKey_P.TaskNameCtrl = "NONE"
        Me.HotKey_P.TaskNameCtrlAlt = "NONE"
        Me.HotKey_P.TaskNameCtrlShift = "NONE"
        Me.HotKey_P.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_P.TaskNameShift = "NONE"
        Me.HotKey_P.TaskNameShiftAlt = "NONE"
        '
        'HotKey_O
        '
        Me.HotKey_O.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_O.Fixed = False
        Me.HotKey_O.KeyCode = System.Windows.Forms.Keys.O
        resources.ApplyResources(Me.HotKey_O, "HotKey_O")
        Me.HotKey_O.Name = "HotKey_O"
        Me.HotKey_O.TaskName = "Zoom Frames Out"
        Me.HotKey_O.TaskNameAlt = "NONE"
        Me.HotKey_O.TaskNameCtrl = "NONE"
        Me.HotKey_O.TaskNameCtrlAlt = "NONE"
        Me.HotKey_O.TaskNameCtrlShift = "NONE"
        Me.HotKey_O.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_O.TaskNameShift = "NONE"
        Me.HotKey_O.TaskNameShiftAlt = "NONE"
        '
        'HotKey_I
        '
        Me.HotKey_I.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_I.Fixed = False
        Me.HotKey_I.KeyCode = System.Windows.Forms.Keys.I
        resources.ApplyResources(Me.HotKey_I, "HotKey_I")
        Me.HotKey_I.Name = "HotKey_I"
        Me.HotKey_I.TaskName = "Zoom Frames In"
        Me.HotKey_I.TaskNameAlt = "NONE"
        Me.HotKey_I.TaskNameCtrl = "NONE"
        Me.HotKey_I.TaskNameCtrlAlt = "NONE"
        Me.HotKey_I.TaskNameCtrlShift = "NONE"
        Me.HotKey_I.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_I.TaskNameShift = "NONE"
        Me.HotKey_I.TaskNameShiftAlt = "NONE"
        '
        'HotKey_U
        '
        Me.HotKey_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_U.Fixed = False
        Me.HotKey_U.KeyCode = System.Windows.Forms.Keys.U
        resources.ApplyResources(Me.HotKey_U, "HotKey_U")
        Me.HotKey_U.Name = "HotKey_U"
        Me.HotKey_U.TaskName = "Unzoom"
        Me.HotKey_U.TaskNameAlt = "NONE"
        Me.HotKey_U.TaskNameCtrl = "NONE"
        Me.HotKey_U.TaskNameCtrlAlt = "NONE"
        Me.HotKey_U.TaskNameCtrlShift = "NONE"
        Me.HotKey_U.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_U.TaskNameShift = "NONE"
        Me.HotKey_U.TaskNameShiftAlt = "NONE"
        '
        'HotKey_Y
        '
        Me.HotKey_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_Y.Fixed = False
        Me.HotKey_Y.KeyCode = System.Windows.Forms.Keys.Y
        resources.ApplyResources(Me.HotKey_Y, "HotKey_Y")
        Me.HotKey_Y.Name = "HotKey_Y"
        Me.HotKey_Y.TaskName = "Make Unnamed"
        Me.HotKey_Y.TaskNameAlt = "NONE"
        Me.HotKey_Y.TaskNameCtrl = "NONE"
        Me.HotKey_Y.TaskNameCtrlAlt = "NONE"
        Me.HotKey_Y.TaskNameCtrlShift = "NONE"
        Me.HotKey_Y.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_Y.TaskNameShift = "NONE"
        Me.HotKey_Y.TaskNameShiftAlt = "NONE"
        '
        'HotKey_T
        '
        Me.HotKey_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_T.Fixed = False
        Me.HotKey_T.KeyCode = System.Windows.Forms.Keys.T
        resources.ApplyResources(Me.HotKey_T, "HotKey_T")
        Me.HotKey_T.Name = "HotKey_T"
        Me.HotKey_T.TaskName = "2D Show Greyscale"
        Me.HotKey_T.TaskNameAlt = "NONE"
        Me.HotKey_T.TaskNameCtrl = "NONE"
        Me.HotKey_T.TaskNameCtrlAlt = "NONE"
        Me.HotKey_T.TaskNameCtrlShift = "NONE"
        Me.HotKey_T.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_T.TaskNameShift = "NONE"
        Me.HotKey_T.TaskNameShiftAlt = "NONE"
        '
        'HotKey_R
        '
        Me.HotKey_R.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_R.Fixed = False
        Me.HotKey_R.KeyCode = System.Windows.Forms.Keys.R
        resources.ApplyResources(Me.HotKey_R, "HotKey_R")
        Me.HotKey_R.Name = "HotKey_R"
        Me.HotKey_R.TaskName = "Reset IDs"
        Me.HotKey_R.TaskNameAlt = "NONE"
        Me.HotKey_R.TaskNameCtrl = "NONE"
        Me.HotKey_R.TaskNameCtrlAlt = "NONE"
        Me.HotKey_R.TaskNameCtrlShift = "NONE"
        Me.HotKey_R.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_R.TaskNameShift = "NONE"
        Me.HotKey_R.TaskNameShiftAlt = "NONE"
        '
        'HotKey_E
        '
        Me.HotKey_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_E.Fixed = False
        Me.HotKey_E.KeyCode = System.Windows.Forms.Keys.E
        resources.ApplyResources(Me.HotKey_E, "HotKey_E")
        Me.HotKey_E.Name = "HotKey_E"
        Me.HotKey_E.TaskName = "Prev Item"
        Me.HotKey_E.TaskNameAlt = "NONE"
        Me.HotKey_E.TaskNameCtrl = "NONE"
        Me.HotKey_E.TaskNameCtrlAlt = "NONE"
        Me.HotKey_E.TaskNameCtrlShift = "NONE"
        Me.HotKey_E.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_E.TaskNameShift = "NONE"
        Me.HotKey_E.TaskNameShiftAlt = "NONE"
        '
        'HotKey_W
        '
        Me.HotKey_W.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_W.Fixed = False
        Me.HotKey_W.KeyCode = System.Windows.Forms.Keys.W
        resources.ApplyResources(Me.HotKey_W, "HotKey_W")
        Me.HotKey_W.Name = "HotKey_W"
        Me.HotKey_W.TaskName = "Keep Centered"
        Me.HotKey_W.TaskNameAlt = "NONE"
        Me.HotKey_W.TaskNameCtrl = "NONE"
        Me.HotKey_W.TaskNameCtrlAlt = "NONE"
        Me.HotKey_W.TaskNameCtrlShift = "NONE"
        Me.HotKey_W.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_W.TaskNameShift = "NONE"
        Me.HotKey_W.TaskNameShiftAlt = "NONE"
        '
        'HotKey_Q
        '
        Me.HotKey_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_Q.Fixed = False
        Me.HotKey_Q.KeyCode = System.Windows.Forms.Keys.Q
        resources.ApplyResources(Me.HotKey_Q, "HotKey_Q")
        Me.HotKey_Q.Name = "HotKey_Q"
        Me.HotKey_Q.TaskName = "Center Selection"
        Me.HotKey_Q.TaskNameAlt = "NONE"
        Me.HotKey_Q.TaskNameCtrl = "NONE"
        Me.HotKey_Q.TaskNameCtrlAlt = "NONE"
        Me.HotKey_Q.TaskNameCtrlShift = "NONE"
        Me.HotKey_Q.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_Q.TaskNameShift = "NONE"
        Me.HotKey_Q.TaskNameShiftAlt = "NONE"
        '
        'HotKey_0
        '
        Me.HotKey_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_0.Fixed = False
        Me.HotKey_0.KeyCode = System.Windows.Forms.Keys.D0
        resources.ApplyResources(Me.HotKey_0, "HotKey_0")
        Me.HotKey_0.Name = "HotKey_0"
        Me.HotKey_0.TaskName = "NONE"
        Me.HotKey_0.TaskNameAlt = "NONE"
        Me.HotKey_0.TaskNameCtrl = "NONE"
        Me.HotKey_0.TaskNameCtrlAlt = "NONE"
        Me.HotKey_0.TaskNameCtrlShift = "NONE"
        Me.HotKey_0.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_0.TaskNameShift = "NONE"
        Me.HotKey_0.TaskNameShiftAlt = "NONE"
        '
        'HotKey_9
        '
        Me.HotKey_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_9.Fixed = False
        Me.HotKey_9.KeyCode = System.Windows.Forms.Keys.D9
        resources.ApplyResources(Me.HotKey_9, "HotKey_9")
        Me.HotKey_9.Name = "HotKey_9"
        Me.HotKey_9.TaskName = "Graphics Only"
        Me.HotKey_9.TaskNameAlt = "NONE"
        Me.HotKey_9.TaskNameCtrl = "NONE"
        Me.HotKey_9.TaskNameCtrlAlt = "NONE"
        Me.HotKey_9.TaskNameCtrlShift = "NONE"
        Me.HotKey_9.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_9.TaskNameShift = "NONE"
        Me.HotKey_9.TaskNameShiftAlt = "NONE"
        '
        'HotKey_8
        '
        Me.HotKey_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_8.Fixed = False
        Me.HotKey_8.KeyCode = System.Windows.Forms.Keys.D8
        resources.ApplyResources(Me.HotKey_8, "HotKey_8")
        Me.HotKey_8.Name = "HotKey_8"
        Me.HotKey_8.TaskName = "NONE"
        Me.HotKey_8.TaskNameAlt = "NONE"
        Me.HotKey_8.TaskNameCtrl = "NONE"
        Me.HotKey_8.TaskNameCtrlAlt = "NONE"
        Me.HotKey_8.TaskNameCtrlShift = "NONE"
        Me.HotKey_8.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_8.TaskNameShift = "NONE"
        Me.HotKey_8.TaskNameShiftAlt = "NONE"
        '
        'HotKey_7
        '
        Me.HotKey_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_7.Fixed = False
        Me.HotKey_7.KeyCode = System.Windows.Forms.Keys.D7
        resources.ApplyResources(Me.HotKey_7, "HotKey_7")
        Me.HotKey_7.Name = "HotKey_7"
        Me.HotKey_7.TaskName = "All Frames"
        Me.HotKey_7.TaskNameAlt = "NONE"
        Me.HotKey_7.TaskNameCtrl = "NONE"
        Me.HotKey_7.TaskNameCtrlAlt = "NONE"
        Me.HotKey_7.TaskNameCtrlShift = "NONE"
        Me.HotKey_7.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_7.TaskNameShift = "NONE"
        Me.HotKey_7.TaskNameShiftAlt = "NONE"
        '
        'HotKey_6
        '
        Me.HotKey_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_6.Fixed = False
        Me.HotKey_6.KeyCode = System.Windows.Forms.Keys.D6
        resources.ApplyResources(Me.HotKey_6, "HotKey_6")
        Me.HotKey_6.Name = "HotKey_6"
        Me.HotKey_6.TaskName = "Next Camera"
        Me.HotKey_6.TaskNameAlt = "NONE"
        Me.HotKey_6.TaskNameCtrl = "NONE"
        Me.HotKey_6.TaskNameCtrlAlt = "NONE"
        Me.HotKey_6.TaskNameCtrlShift = "NONE"
        Me.HotKey_6.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_6.TaskNameShift = "NONE"
        Me.HotKey_6.TaskNameShiftAlt = "NONE"
        '
        'HotKey_5
        '
        Me.HotKey_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_5.Fixed = False
        Me.HotKey_5.KeyCode = System.Windows.Forms.Keys.D5
        resources.ApplyResources(Me.HotKey_5, "HotKey_5")
        Me.HotKey_5.Name = "HotKey_5"
        Me.HotKey_5.TaskName = "Prev Camera"
        Me.HotKey_5.TaskNameAlt = "NONE"
        Me.HotKey_5.TaskNameCtrl = "NONE"
        Me.HotKey_5.TaskNameCtrlAlt = "NONE"
        Me.HotKey_5.TaskNameCtrlShift = "NONE"
        Me.HotKey_5.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_5.TaskNameShift = "NONE"
        Me.HotKey_5.TaskNameShiftAlt = "NONE"
        '
        'HotKey_4
        '
        Me.HotKey_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_4.Fixed = False
        Me.HotKey_4.KeyCode = System.Windows.Forms.Keys.D4
        resources.ApplyResources(Me.HotKey_4, "HotKey_4")
        Me.HotKey_4.Name = "HotKey_4"
        Me.HotKey_4.TaskName = "<|> Frames"
        Me.HotKey_4.TaskNameAlt = "NONE"
        Me.HotKey_4.TaskNameCtrl = "NONE"
        Me.HotKey_4.TaskNameCtrlAlt = "NONE"
        Me.HotKey_4.TaskNameCtrlShift = "NONE"
        Me.HotKey_4.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_4.TaskNameShift = "NONE"
        Me.HotKey_4.TaskNameShiftAlt = "NONE"
        '
        'HotKey_3
        '
        Me.HotKey_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_3.Fixed = False
        Me.HotKey_3.KeyCode = System.Windows.Forms.Keys.D3
        resources.ApplyResources(Me.HotKey_3, "HotKey_3")
        Me.HotKey_3.Name = "HotKey_3"
        Me.HotKey_3.TaskName = ">|< Frame"
        Me.HotKey_3.TaskNameAlt = "NONE"
        Me.HotKey_3.TaskNameCtrl = "NONE"
        Me.HotKey_3.TaskNameCtrlAlt = "NONE"
        Me.HotKey_3.TaskNameCtrlShift = "NONE"
        Me.HotKey_3.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_3.TaskNameShift = "NONE"
        Me.HotKey_3.TaskNameShiftAlt = "NONE"
        '
        'HotKey_2
        '
        Me.HotKey_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_2.Fixed = False
        Me.HotKey_2.KeyCode = System.Windows.Forms.Keys.D2
        resources.ApplyResources(Me.HotKey_2, "HotKey_2")
        Me.HotKey_2.Name = "HotKey_2"
        Me.HotKey_2.TaskName = "|> Frames"
        Me.HotKey_2.TaskNameAlt = "NONE"
        Me.HotKey_2.TaskNameCtrl = "NONE"
        Me.HotKey_2.TaskNameCtrlAlt = "NONE"
        Me.HotKey_2.TaskNameCtrlShift = "NONE"
        Me.HotKey_2.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_2.TaskNameShift = "NONE"
        Me.HotKey_2.TaskNameShiftAlt = "NONE"
        '
        'HotKey_1
        '
        Me.HotKey_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_1.Fixed = False
        Me.HotKey_1.KeyCode = System.Windows.Forms.Keys.D1
        resources.ApplyResources(Me.HotKey_1, "HotKey_1")
        Me.HotKey_1.Name = "HotKey_1"
        Me.HotKey_1.TaskName = "<| Frames"
        Me.HotKey_1.TaskNameAlt = "NONE"
        Me.HotKey_1.TaskNameCtrl = "NONE"
        Me.HotKey_1.TaskNameCtrlAlt = "NONE"
        Me.HotKey_1.TaskNameCtrlShift = "NONE"
        Me.HotKey_1.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_1.TaskNameShift = "NONE"
        Me.HotKey_1.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F12
        '
        Me.HotKey_F12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F12.Fixed = False
        Me.HotKey_F12.KeyCode = System.Windows.Forms.Keys.F12
        resources.ApplyResources(Me.HotKey_F12, "HotKey_F12")
        Me.HotKey_F12.Name = "HotKey_F12"
        Me.HotKey_F12.TaskName = "Toggle Record"
        Me.HotKey_F12.TaskNameAlt = "NONE"
        Me.HotKey_F12.TaskNameCtrl = "NONE"
        Me.HotKey_F12.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F12.TaskNameCtrlShift = "NONE"
        Me.HotKey_F12.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F12.TaskNameShift = "NONE"
        Me.HotKey_F12.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F11
        '
        Me.HotKey_F11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F11.Fixed = False
        Me.HotKey_F11.KeyCode = System.Windows.Forms.Keys.F11
        resources.ApplyResources(Me.HotKey_F11, "HotKey_F11")
        Me.HotKey_F11.Name = "HotKey_F11"
        Me.HotKey_F11.TaskName = "Empty View"
        Me.HotKey_F11.TaskNameAlt = "NONE"
        Me.HotKey_F11.TaskNameCtrl = "NONE"
        Me.HotKey_F11.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F11.TaskNameCtrlShift = "NONE"
        Me.HotKey_F11.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F11.TaskNameShift = "NONE"
        Me.HotKey_F11.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F10
        '
        Me.HotKey_F10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F10.Fixed = False
        Me.HotKey_F10.KeyCode = System.Windows.Forms.Keys.F10
        resources.ApplyResources(Me.HotKey_F10, "HotKey_F10")
        Me.HotKey_F10.Name = "HotKey_F10"
        Me.HotKey_F10.TaskName = "Pres. Graphs"
        Me.HotKey_F10.TaskNameAlt = "NONE"
        Me.HotKey_F10.TaskNameCtrl = "NONE"
        Me.HotKey_F10.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F10.TaskNameCtrlShift = "NONE"
        Me.HotKey_F10.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F10.TaskNameShift = "NONE"
        Me.HotKey_F10.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F9
        '
        Me.HotKey_F9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F9.Fixed = False
        Me.HotKey_F9.KeyCode = System.Windows.Forms.Keys.F9
        resources.ApplyResources(Me.HotKey_F9, "HotKey_F9")
        Me.HotKey_F9.Name = "HotKey_F9"
        Me.HotKey_F9.TaskName = "Web View"
        Me.HotKey_F9.TaskNameAlt = "NONE"
        Me.HotKey_F9.TaskNameCtrl = "NONE"
        Me.HotKey_F9.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F9.TaskNameCtrlShift = "NONE"
        Me.HotKey_F9.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F9.TaskNameShift = "NONE"
        Me.HotKey_F9.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F8
        '
        Me.HotKey_F8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F8.Fixed = False
        Me.HotKey_F8.KeyCode = System.Windows.Forms.Keys.F8
        resources.ApplyResources(Me.HotKey_F8, "HotKey_F8")
        Me.HotKey_F8.Name = "HotKey_F8"
        Me.HotKey_F8.TaskName = "Doc View"
        Me.HotKey_F8.TaskNameAlt = "NONE"
        Me.HotKey_F8.TaskNameCtrl = "NONE"
        Me.HotKey_F8.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F8.TaskNameCtrlShift = "NONE"
        Me.HotKey_F8.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F8.TaskNameShift = "NONE"
        Me.HotKey_F8.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F7
        '
        Me.HotKey_F7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F7.Fixed = False
        Me.HotKey_F7.KeyCode = System.Windows.Forms.Keys.F7
        resources.ApplyResources(Me.HotKey_F7, "HotKey_F7")
        Me.HotKey_F7.Name = "HotKey_F7"
        Me.HotKey_F7.TaskName = "Analysis Graphs"
        Me.HotKey_F7.TaskNameAlt = "NONE"
        Me.HotKey_F7.TaskNameCtrl = "NONE"
        Me.HotKey_F7.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F7.TaskNameCtrlShift = "NONE"
        Me.HotKey_F7.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F7.TaskNameShift = "NONE"
        Me.HotKey_F7.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F6
        '
        Me.HotKey_F6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F6.Fixed = False
        Me.HotKey_F6.KeyCode = System.Windows.Forms.Keys.F6
        resources.ApplyResources(Me.HotKey_F6, "HotKey_F6")
        Me.HotKey_F6.Name = "HotKey_F6"
        Me.HotKey_F6.TaskName = "Skeleton Graphs"
        Me.HotKey_F6.TaskNameAlt = "NONE"
        Me.HotKey_F6.TaskNameCtrl = "NONE"
        Me.HotKey_F6.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F6.TaskNameCtrlShift = "NONE"
        Me.HotKey_F6.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F6.TaskNameShift = "NONE"
        Me.HotKey_F6.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F5
        '
        Me.HotKey_F5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F5.Fixed = False
        Me.HotKey_F5.KeyCode = System.Windows.Forms.Keys.F5
        resources.ApplyResources(Me.HotKey_F5, "HotKey_F5")
        Me.HotKey_F5.Name = "HotKey_F5"
        Me.HotKey_F5.TaskName = "Analog Graphs"
        Me.HotKey_F5.TaskNameAlt = "NONE"
        Me.HotKey_F5.TaskNameCtrl = "NONE"
        Me.HotKey_F5.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F5.TaskNameCtrlShift = "NONE"
        Me.HotKey_F5.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F5.TaskNameShift = "NONE"
        Me.HotKey_F5.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F4
        '
        Me.HotKey_F4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F4.Fixed = False
        Me.HotKey_F4.KeyCode = System.Windows.Forms.Keys.F4
        resources.ApplyResources(Me.HotKey_F4, "HotKey_F4")
        Me.HotKey_F4.Name = "HotKey_F4"
        Me.HotKey_F4.TaskName = "Marker XYZ Graphs"
        Me.HotKey_F4.TaskNameAlt = "NONE"
        Me.HotKey_F4.TaskNameCtrl = "NONE"
        Me.HotKey_F4.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F4.TaskNameCtrlShift = "NONE"
        Me.HotKey_F4.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F4.TaskNameShift = "NONE"
        Me.HotKey_F4.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F3
        '
        Me.HotKey_F3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F3.Fixed = False
        Me.HotKey_F3.KeyCode = System.Windows.Forms.Keys.F3
        resources.ApplyResources(Me.HotKey_F3, "HotKey_F3")
        Me.HotKey_F3.Name = "HotKey_F3"
        Me.HotKey_F3.TaskName = "3-D Persp View"
        Me.HotKey_F3.TaskNameAlt = "NONE"
        Me.HotKey_F3.TaskNameCtrl = "NONE"
        Me.HotKey_F3.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F3.TaskNameCtrlShift = "NONE"
        Me.HotKey_F3.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F3.TaskNameShift = "3D Show Model Pose"
        Me.HotKey_F3.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F2
        '
        Me.HotKey_F2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F2.Fixed = False
        Me.HotKey_F2.KeyCode = System.Windows.Forms.Keys.F2
        resources.ApplyResources(Me.HotKey_F2, "HotKey_F2")
        Me.HotKey_F2.Name = "HotKey_F2"
        Me.HotKey_F2.TaskName = "2-D Camera View"
        Me.HotKey_F2.TaskNameAlt = "NONE"
        Me.HotKey_F2.TaskNameCtrl = "NONE"
        Me.HotKey_F2.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F2.TaskNameCtrlShift = "NONE"
        Me.HotKey_F2.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F2.TaskNameShift = "NONE"
        Me.HotKey_F2.TaskNameShiftAlt = "NONE"
        '
        'HotKey_F1
        '
        Me.HotKey_F1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_F1.Fixed = False
        Me.HotKey_F1.KeyCode = System.Windows.Forms.Keys.F1
        resources.ApplyResources(Me.HotKey_F1, "HotKey_F1")
        Me.HotKey_F1.Name = "HotKey_F1"
        Me.HotKey_F1.TaskName = "Color Video"
        Me.HotKey_F1.TaskNameAlt = "NONE"
        Me.HotKey_F1.TaskNameCtrl = "NONE"
        Me.HotKey_F1.TaskNameCtrlAlt = "NONE"
        Me.HotKey_F1.TaskNameCtrlShift = "NONE"
        Me.HotKey_F1.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_F1.TaskNameShift = "NONE"
        Me.HotKey_F1.TaskNameShiftAlt = "NONE"
        '
        'HotKey_Esc
        '
        Me.HotKey_Esc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HotKey_Esc.Fixed = True
        Me.HotKey_Esc.KeyCode = System.Windows.Forms.Keys.Escape
        resources.ApplyResources(Me.HotKey_Esc, "HotKey_Esc")
        Me.HotKey_Esc.Name = "HotKey_Esc"
        Me.HotKey_Esc.TaskName = " "
        Me.HotKey_Esc.TaskNameAlt = "NONE"
        Me.HotKey_Esc.TaskNameCtrl = "NONE"
        Me.HotKey_Esc.TaskNameCtrlAlt = "NONE"
        Me.HotKey_Esc.TaskNameCtrlShift = "NONE"
        Me.HotKey_Esc.TaskNameCtrlShiftAlt = "NONE"
        Me.HotKey_Esc.TaskNameShift = "NONE"
        Me.HotKey_Esc.TaskNameShiftAlt = "NONE"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'HotKeysForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.PanelKeys)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "HotKeysForm"
        Me.PanelKeys.ResumeLayout(False)
        Me.PanelKeys.PerformLayout()
        Me.ModifiersGroup.ResumeLayout(False)
        Me.ModifiersGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HotKey_Esc As HotKey
    Friend WithEvents HotKey_F1 As coRTex.HotKey
    Friend WithEvents HotKey_F2 As coRTex.HotKey
    Friend WithEvents HotKey_F3 As coRTex.HotKey
    Friend WithEvents HotKey_F4 As coRTex.HotKey
    Friend WithEvents HotKey_F5 As coRTex.HotKey
    Friend WithEvents HotKey_F6 As coRTex.HotKey
    Friend WithEvents HotKey_F7 As coRTex.HotKey
    Friend WithEvents HotKey_F8 As coRTex.HotKey
    Friend WithEvents HotKey_F9 As coRTex.HotKey
    Friend WithEvents HotKey_F10 As coRTex.HotKey
    Friend WithEvents HotKey_F11 As coRTex.HotKey
    Friend WithEvents HotKey_F12 As coRTex.HotKey
    Friend WithEvents HotKey_1 As coRTex.HotKey
    Friend WithEvents HotKey_2 As coRTex.HotKey
    Friend WithEvents HotKey_3 As coRTex.HotKey
    Friend WithEvents HotKey_4 As coRTex.HotKey
    Friend WithEvents HotKey_5 As coRTex.HotKey
    Friend WithEvents HotKey_6 As coRTex.HotKey
    Friend WithEvents HotKey_7 As coRTex.HotKey
    Friend WithEvents HotKey_8 As coRTex.HotKey
    Friend WithEvents HotKey_9 As coRTex.HotKey
    Friend WithEvents HotKey_0 As coRTex.HotKey
    Friend WithEvents HotKey_Q As coRTex.HotKey
    Friend WithEvents HotKey_W As coRTex.HotKey
    Friend WithEvents HotKey_E As coRTex.HotKey
    Friend WithEvents HotKey_R As coRTex.HotKey
    Friend WithEvents HotKey_T As coRTex.HotKey
    Friend WithEvents HotKey_Y As coRTex.HotKey
    Friend WithEvents HotKey_U As coRTex.HotKey
    Friend WithEvents HotKey_I As coRTex.HotKey
    Friend WithEvents HotKey_O As coRTex.HotKey
    Friend WithEvents HotKey_P As coRTex.HotKey
    Friend WithEvents HotKey_A As coRTex.HotKey
    Friend WithEvents HotKey_S As coRTex.HotKey
    Friend WithEvents HotKey_D As coRTex.HotKey
    Friend WithEvents HotKey_F As coRTex.HotKey
    Friend WithEvents HotKey_G As coRTex.HotKey
    Friend WithEvents HotKey_H As coRTex.HotKey
    Friend WithEvents HotKey_J As coRTex.HotKey
    Friend WithEvents HotKey_K As coRTex.HotKey
    Friend WithEvents HotKey_L As coRTex.HotKey
    Friend WithEvents HotKey_Z As coRTex.HotKey
    Friend WithEvents HotKey_X As coRTex.HotKey
    Friend WithEvents HotKey_C As coRTex.HotKey
    Friend WithEvents HotKey_V As coRTex.HotKey
    Friend WithEvents HotKey_B As coRTex.HotKey
    Friend WithEvents HotKey_N As coRTex.HotKey
    Friend WithEvents HotKey_LessThan As coRTex.HotKey
    Friend WithEvents HotKey_GreaterThan As coRTex.HotKey
    Friend WithEvents HotKey_Space As coRTex.HotKey
    Friend WithEvents HotKey_PgUp As coRTex.HotKey
    Friend WithEvents HotKey_PgDn As coRTex.HotKey
    Friend WithEvents PanelKeys As System.Windows.Forms.Panel
    Friend WithEvents HotKey_M As coRTex.HotKey
    Public WithEvents But_Restore_Defaults As System.Windows.Forms.Button
    Private WithEvents CtrlCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ShiftCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents AltCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents ModifiersGroup As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As Label
End Class
