''' <summary>
''' Lets the user pick which profile parts to import and reports the choice as one bit mask. The
''' caller should read ImportFlags after ShowDialog returns OK.
''' </summary>
Class ProfileImportDialog

    ''' <summary>
    ''' Bit mask: 1 layouts, 2 hotkeys, 4 post-processing toolbar, 8 colours, 16 live toolbar.
    ''' Layouts plus colours gives 9.
    ''' </summary>
    Public ReadOnly Property ImportFlags As Integer
        Get
            ' Starting at zero means no ticked boxes yields 0.
            Dim flags As Integer = 0

            ' Each ticked box ORs in its own ProfileManager constant, so the checks are
            ' independent and their order doesn't change the result.
            If LayoutsCB.Checked Then flags = flags Or ProfileManager.PROFILE_LAYOUTS
            If HotKeysCB.Checked Then flags = flags Or ProfileManager.PROFILE_HOTKEYS
            If LiveToolStripCB.Checked Then flags = flags Or ProfileManager.PROFILE_LIVETOOLSTRIP
            If PPToolStripCB.Checked Then flags = flags Or ProfileManager.PROFILE_PPTOOLSTRIP
            If ColorsCB.Checked Then flags = flags Or ProfileManager.PROFILE_COLORS

            Return flags
        End Get
    End Property

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before Close makes ShowDialog return OK to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub


    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
