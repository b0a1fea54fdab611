''' <summary>
''' A side panel of the main window torn off into its own window and docked back.
''' </summary>
Public Class DockManagerTests

    <Fact>
    Public Sub PanelFloatsOffItsHostAndDocksBack()
        Using form As New Form With {.ClientSize = New Size(400, 300)}
            Dim host As New Panel With {.Dock = DockStyle.Left, .Width = 200}
            Dim toolsPanel As New Panel With {.Dock = DockStyle.Fill}
            Dim title As New Label With {.Text = "Tools", .Dock = DockStyle.Top}
            toolsPanel.Controls.Add(title)
            host.Controls.Add(toolsPanel)
            form.Controls.Add(host)
            form.Show()

            ' The manager is built on the left panel, which is the only dock host here.
            Dim manager As New DockingControls.DockManager(host)
            Dim floater As DockingControls.Floater = manager.Attach(toolsPanel, title)
            ' A second Attach of the same panel, without a title, returns the same floater and
            ' does not make another.
            Assert.Same(floater, manager.Attach(toolsPanel))
            Assert.False(floater.Floating)

            ' Over the host a dragged floater would dock there; elsewhere nowhere.
            Dim inside As Point = host.PointToScreen(New Point(10, 10))
            Assert.Same(host, manager.FindDockHost(floater, inside))
            Assert.Null(manager.FindDockHost(floater, form.PointToScreen(New Point(390, 290))))

            ' Float(True) moves the panel into the floater and keeps it filling its parent.
            floater.Float(True)
            Assert.True(floater.Floating)
            Assert.Same(floater, toolsPanel.Parent)
            Assert.Equal(DockStyle.Fill, toolsPanel.Dock)

            ' Float(False) hides the floater and puts the panel back in the host, still with Dock
            ' set to Fill.
            floater.Float(False)
            Assert.False(floater.Floating)
            Assert.False(floater.Visible)
            Assert.Same(host, toolsPanel.Parent)
            Assert.Equal(DockStyle.Fill, toolsPanel.Dock)
            floater.Dispose()
            ' The manager's Overlay is disposed on its own, besides the floater.
            manager.Overlay.Dispose()
        End Using
    End Sub

End Class
