' Switches Windows Forms and DotNetBar controls between a light and a dark palette, choosing the
' target from the shared DarkModeEnabled flag. UpdateControlColor picks one routine per control:
' by name for the live-mode dashboard, otherwise by type. Any control it does not recognise goes
' to ColorControl. Most routines set colors outright, but ColorControl and ColorLabel only replace
' a color that exactly equals a known palette color, so custom colors survive a switch. Option
' Compare Text makes the control-name tests here case-insensitive.
Option Compare Text

Imports DevComponents.DotNetBar.Controls

Public Class SmartFormColorManager

    ''' <summary>
    ''' The name test comes first so the dashboard gets its own colors whatever its type. The type
    ''' tests then run in order and the first match wins, so a type that derives from an
    ''' earlier-listed type is handled by that earlier routine.
    ''' </summary>
    Sub UpdateControlColor(ByRef ctl As Control)
        If ctl.Name = "ctlLiveModeDashBoard" Then
            ColorLiveModeDashBoard(ctl)
        ElseIf TypeOf ctl Is DataGridView Then
            ColorDataGridView(TryCast(ctl, DataGridView))
        ElseIf TypeOf ctl Is Button Then
            ColorButton(TryCast(ctl, Button))
        ElseIf TypeOf ctl Is GroupBox Then
            ColorGroupBox(TryCast(ctl, GroupBox))
        ElseIf TypeOf ctl Is CheckBox Then
            ColorCheckbox(TryCast(ctl, CheckBox))
        ElseIf TypeOf (ctl) Is DevComponents.DotNetBar.TabControl Then
            ColorDevCompTabControl(TryCast(ctl, DevComponents.DotNetBar.TabControl))
        ElseIf TypeOf ctl Is TabControl Then
            ColorTabControl(TryCast(ctl, TabControl))
        ElseIf TypeOf (ctl) Is DevComponents.DotNetBar.PanelEx Then
            ColorPanelEx(TryCast(ctl, DevComponents.DotNetBar.PanelEx))
        ElseIf TypeOf ctl Is Label Then
            ColorLabel(TryCast(ctl, Label))
        ElseIf TypeOf ctl Is ToolStripPanel Then
            ColorToolStripPanel(TryCast(ctl, ToolStripPanel))
        ElseIf TypeOf ctl Is ToolStrip Then
            ColorToolStrip(TryCast(ctl, ToolStrip))
        ElseIf TypeOf ctl Is TableLayoutPanel Then
            ColorTableLayoutPanel(TryCast(ctl, TableLayoutPanel))
        ElseIf TypeOf ctl Is DevComponents.DotNetBar.Controls.DataGridViewX Then
            ctl.ForeColor = DarkModePrimaryTextColor
        ElseIf TypeOf (ctl) Is CheckBoxX Then
            ColorCheckBoxX(TryCast(ctl, CheckBoxX))
        Else
            ColorControl(ctl)
        End If
    End Sub

    ''' <summary>
    ''' Dark mode maps the light background to the dark primary background, the light secondary
    ''' background to the dark background, and the light foreground to the dark text color; light
    ''' mode applies the reverse maps. Any other color is left alone. Equality is that of
    ''' System.Drawing.Color, which also compares how a color was named, so a named color and an
    ''' ARGB color of the same value do not match.
    ''' </summary>
    Sub ColorControl(ByRef ctl As Control)
        If DarkModeEnabled Then
            If ctl.BackColor = LightModeBackground Then
                ctl.BackColor = DarkModePrimaryBackground
            End If
            If ctl.BackColor = LightModeSecondaryBackground Then
                ctl.BackColor = DarkModeBackground
            End If
            If ctl.ForeColor = LightModeForeground Then
                ctl.ForeColor = DarkModePrimaryTextColor
            End If
            ' For the main form, its ToolStripContainer1 is also recolored in dark mode.
            If ctl.Name = "MainForm" Then
                MainForm.ToolStripContainer1.BackColor = DarkModePrimaryBackground
                MainForm.ToolStripContainer1.ForeColor = DarkModePrimaryTextColor
            End If
            ' Leaving here keeps the light-mode checks below from running and at once reversing
            ' the swaps just made.
            Exit Sub
        End If
        If ctl.BackColor = DarkModePrimaryBackground Then
            ctl.BackColor = LightModeBackground
        End If
        If ctl.BackColor = DarkModeBackground Then
            ctl.BackColor = LightModeSecondaryBackground
        End If
        If ctl.ForeColor = DarkModePrimaryTextColor Then
            ctl.ForeColor = LightModeForeground
        End If
    End Sub
    ''' <summary>
    ''' Table layout panels, tool strips and tool strip panels get both colors set outright,
    ''' whatever they were before.
    ''' </summary>
    Sub ColorTableLayoutPanel(ByRef tblLayoutPanel As TableLayoutPanel)
        If DarkModeEnabled Then
            tblLayoutPanel.ForeColor = DarkModePrimaryTextColor
            tblLayoutPanel.BackColor = DarkModePrimaryBackground
        Else
            tblLayoutPanel.ForeColor = LightModeForeground
            tblLayoutPanel.BackColor = LightModeBackground
        End If
    End Sub

    Sub ColorToolStrip(ByRef toolStrip As ToolStrip)
        If DarkModeEnabled Then
            toolStrip.ForeColor = DarkModePrimaryTextColor
            toolStrip.BackColor = DarkModePrimaryBackground
        Else
            toolStrip.ForeColor = LightModeForeground
            toolStrip.BackColor = LightModeBackground
        End If
    End Sub

    Sub ColorToolStripPanel(ByRef toolStripPanel As ToolStripPanel)
        If DarkModeEnabled Then
            toolStripPanel.ForeColor = DarkModePrimaryTextColor
            toolStripPanel.BackColor = DarkModePrimaryBackground
        Else
            toolStripPanel.ForeColor = LightModeForeground
            toolStripPanel.BackColor = LightModeBackground
        End If
    End Sub
    ''' <summary>
    ''' Only the canvas color is set here.
    ''' </summary>
    Sub ColorPanelEx(ByRef panelEx As DevComponents.DotNetBar.PanelEx)
        If DarkModeEnabled Then
            panelEx.CanvasColor = DarkModePrimaryBackground
        Else
            panelEx.CanvasColor = LightModeBackground
        End If
    End Sub

    Sub ColorCheckBoxX(ByRef checkboxX As CheckBoxX)
        If DarkModeEnabled Then
            checkboxX.TextColor = DarkModePrimaryTextColor
        Else
            checkboxX.TextColor = LightModeForeground
        End If
    End Sub

    Sub ColorCheckbox(ByRef checkbox As CheckBox)
        If DarkModeEnabled Then
            checkbox.ForeColor = DarkModePrimaryTextColor
        Else
            checkbox.ForeColor = LightModeForeground
        End If
    End Sub
    Sub ColorLabel(ByRef label As Label)
        If DarkModeEnabled Then
            label.ForeColor = DarkModePrimaryTextColor
            ' Only a label with a background of exactly Color.White gets the accent, and the light
            ' branch turns the accent back into white. A white label therefore round-trips through
            ' dark mode, and any other background stays as it was.
            If label.BackColor = Color.White Then
                label.BackColor = DarkModeAccentBackground
            End If
        Else
            label.ForeColor = LightModeForeground
            If label.BackColor = DarkModeAccentBackground Then
                label.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each TabPage is colored, but the TabControl's own colors are not changed.
    ''' </summary>
    Sub ColorTabControl(ByRef tabControl As TabControl)
        If DarkModeEnabled Then
            For Each tabPage As TabPage In tabControl.TabPages
                tabPage.ForeColor = DarkModePrimaryTextColor
                tabPage.BackColor = DarkModePrimaryBackground
            Next
        Else
            For Each tabPage As TabPage In tabControl.TabPages
                tabPage.ForeColor = LightModeForeground
                tabPage.BackColor = LightModeBackground
            Next

        End If
    End Sub

    ''' <summary>
    ''' Dark mode sets the whole DotNetBar color scheme, then each tab item, and also the style
    ''' colors of a tab's attached control when that control is a TabControlPanel; tabs attached to
    ''' anything else get only the tab-item colors. The VS2005 strip style is applied after the
    ''' colors in dark mode and before them in light mode.
    ''' </summary>
    Sub ColorDevCompTabControl(ByRef tabCtl As DevComponents.DotNetBar.TabControl)

        If DarkModeEnabled Then
            tabCtl.BackColor = DarkModePrimaryBackground
            tabCtl.ForeColor = DarkModePrimaryTextColor
            tabCtl.ColorScheme.TabBackground = DarkModePrimaryDarkAccent
            tabCtl.ColorScheme.TabBackground2 = DarkModePrimaryDarkAccent
            tabCtl.ColorScheme.TabBorder = DarkModePrimaryDarkAccent
            tabCtl.ColorScheme.TabItemBackground = DarkModePrimaryBackground
            tabCtl.ColorScheme.TabItemBackground2 = DarkModePrimaryBackground
            tabCtl.ColorScheme.TabItemText = DarkModePrimaryTextColor
            tabCtl.ColorScheme.TabItemBorder = DarkModePrimaryDarkAccent

            tabCtl.ColorScheme.TabItemHotBackground = DarkModePrimaryDarkAccent
            tabCtl.ColorScheme.TabItemHotBackground2 = DarkModePrimaryDarkAccent

            tabCtl.ColorScheme.TabItemHotText = DarkModePrimaryTextColor
            tabCtl.ColorScheme.TabItemHotBorder = DarkModePrimaryTextColor

            tabCtl.ColorScheme.TabItemSelectedBackground = DarkModePrimaryBackground
            tabCtl.ColorScheme.TabItemSelectedBackground2 = DarkModePrimaryDarkAccent
            tabCtl.ColorScheme.TabItemSelectedBorder = DarkModePrimaryTextColor
            tabCtl.ColorScheme.TabItemSelectedText = DarkModePrimaryTextColor
            tabCtl.ColorScheme.TabPanelBackground = DarkModePrimaryBackground
            tabCtl.ColorScheme.TabPanelBackground2 = DarkModePrimaryBackground

            For Each tab As DevComponents.DotNetBar.TabItem In tabCtl.Tabs
                tab.BorderColor = DarkModePrimaryTextColor
                tab.TextColor = DarkModePrimaryTextColor
                tab.BackColor = DarkModePrimaryBackground
                tab.BackColor2 = DarkModePrimaryBackground
                Dim tcp As DevComponents.DotNetBar.TabControlPanel
                tcp = TryCast(tab.AttachedControl, DevComponents.DotNetBar.TabControlPanel)
                If tcp IsNot Nothing Then
                    tcp.Style.BackColor1.Color = DarkModePrimaryBackground
                    tcp.Style.BackColor2.Color = DarkModePrimaryBackground

                    tcp.Style.BorderColor.Color = DarkModePrimaryDarkAccent
                    tcp.Style.ForeColor.Color = DarkModePrimaryTextColor
                End If
            Next
            tabCtl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
        Else
            tabCtl.Style = DevComponents.DotNetBar.eTabStripStyle.VS2005
            tabCtl.BackColor = LightModeBackground
            tabCtl.ForeColor = LightModeForeground


            tabCtl.ColorScheme.TabItemHotBorder = LightModeForeground
            ' TabBackground is assigned again a few lines below, and that later
            ' LightModeDarkBackground value is the one kept.
            tabCtl.ColorScheme.TabBackground = LightModeBackground
            tabCtl.ColorScheme.TabBorder = LightModeForeground
            tabCtl.ColorScheme.TabItemBorder = LightModeForeground

            tabCtl.ColorScheme.TabBackground = LightModeDarkBackground
            tabCtl.ColorScheme.TabBackground2 = LightModeDarkBackground

            tabCtl.ColorScheme.TabItemBackground = LightModeTransparentBackground
            tabCtl.ColorScheme.TabItemBackground2 = LightModeTransparentBackground

            tabCtl.ColorScheme.TabItemHotBackground = LightModeBackground
            tabCtl.ColorScheme.TabItemHotBackground2 = LightModeBackground
            tabCtl.ColorScheme.TabItemHotText = LightModeForeground

            tabCtl.ColorScheme.TabPanelBackground = LightModeBackground
            tabCtl.ColorScheme.TabPanelBackground2 = LightModeBackground


            tabCtl.ColorScheme.TabItemSelectedBackground = LightModeBackground
            tabCtl.ColorScheme.TabItemSelectedBackground2 = LightModeBackground
            tabCtl.ColorScheme.TabItemSelectedBorder = LightModeForeground
            tabCtl.ColorScheme.TabItemSelectedText = LightModeForeground

            tabCtl.ColorScheme.TabPanelBackground = LightModeBackground
            tabCtl.ColorScheme.TabPanelBackground2 = LightModeBackground

            For Each tab As DevComponents.DotNetBar.TabItem In tabCtl.Tabs
                tab.TextColor = LightModeForeground
                tab.BorderColor = LightModeForeground
                tab.BackColor = LightModeDarkBackground
                tab.BackColor2 = LightModeDarkBackground


                Dim tcp As DevComponents.DotNetBar.TabControlPanel
                tcp = TryCast(tab.AttachedControl, DevComponents.DotNetBar.TabControlPanel)
                If tcp IsNot Nothing Then
                    tcp.Style.BackColor1.Color = LightModeBackground
                    tcp.Style.BackColor2.Color = LightModeBackground
                    tcp.Style.BorderColor.Color = LightModeForeground
                    tcp.Style.ForeColor.Color = LightModeForeground
                End If

            Next
        End If
    End Sub

    Sub ColorGroupBox(ByRef grpBx As GroupBox)
        If DarkModeEnabled Then
            grpBx.ForeColor = DarkModePrimaryTextColor
        Else
            grpBx.ForeColor = LightModeForeground
        End If
    End Sub

    ''' <summary>
    ''' Dark mode gives every button the flat dark style. In light mode the outcome depends on the
    ''' button. One with a background image gets a 16x16 question-mark Image, and one with an Image
    ''' only gets the light background. One whose text is still the dark text color goes back to the
    ''' system style, and any other button keeps its colors.
    ''' </summary>
    Sub ColorButton(ByRef btn As Button)
        If DarkModeEnabled Then
            btn.BackColor = DarkModePrimaryDarkAccent
            btn.ForeColor = DarkModePrimaryTextColor
            btn.FlatStyle = FlatStyle.Flat
            ' When either dimension is too small, both are set to PreferredSize: a 100x20 button
            ' whose preferred size is 75x23 becomes 75x23, which makes it narrower, while a 100x30
            ' button stays unchanged.
            If btn.Size.Width < btn.PreferredSize.Width Or btn.Size.Height < btn.PreferredSize.Height Then
                btn.Size = btn.PreferredSize
            End If
            btn.FlatAppearance.MouseOverBackColor = DarkModePrimaryLightAccent

            ' The extra-captures button gets the white plus resource in dark mode and the plain
            ' one in light mode.
            If btn.Name = "btnExtraCaptures" Then
                btn.Image = My.Resources.plus_10x10_white
            End If
        Else
            If IsNothing(btn.BackgroundImage) = False Then
                Dim oldImage As Image = btn.Image
                ' Using disposes the full-size icon bitmap once the thumbnail, which is a separate
                ' image, has been made from it.
                Using questionBmp As Bitmap = System.Drawing.SystemIcons.Question.ToBitmap
                    btn.Image = questionBmp.GetThumbnailImage(16, 16, Nothing, IntPtr.Zero)
                End Using
                ' The previous Image is disposed only after the button holds the new one, so the
                ' button is never left showing a disposed image.
                If oldImage IsNot Nothing Then oldImage.Dispose()
                btn.BackColor = LightModeBackground
            ElseIf IsNothing(btn.Image) = False Then
                btn.BackColor = LightModeBackground
            ElseIf btn.ForeColor = DarkModePrimaryTextColor Then
                btn.FlatStyle = FlatStyle.System
                If btn.Size.Width < btn.PreferredSize.Width Or btn.Size.Height < btn.PreferredSize.Height Then
                    btn.Size = btn.PreferredSize
                End If
                btn.BackColor = LightModeTransparentBackground
                btn.ForeColor = LightModeForeground
            End If

            ' This runs after the branches above, so this button always ends with the plain plus
            ' image, even if it has a background image.
            If btn.Name = "btnExtraCaptures" Then
                btn.Image = My.Resources.plus_10x10
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only the default cell background changes; headers, grid lines and cell text colors keep
    ''' their settings.
    ''' </summary>
    Sub ColorDataGridView(ByRef dgv As DataGridView)
        If DarkModeEnabled Then

            dgv.DefaultCellStyle.BackColor = DarkModePrimaryBackground

        Else
            dgv.DefaultCellStyle.BackColor = LightModeSecondaryBackground
        End If

    End Sub

    ''' <summary>
    ''' The dashboard gets the light accent as its background in dark mode and a dedicated color in
    ''' light mode, not the general background colors.
    ''' </summary>
    Sub ColorLiveModeDashBoard(ByRef LiveModeDashctl As Control)
        If DarkModeEnabled Then
            LiveModeDashctl.BackColor = DarkModePrimaryLightAccent
            LiveModeDashctl.ForeColor = DarkModePrimaryTextColor
        Else
            LiveModeDashctl.BackColor = LightModeLiveModeDashBoardBackColor
            LiveModeDashctl.ForeColor = LightModeForeground
        End If
    End Sub


End Class
