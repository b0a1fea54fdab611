' Lets the user preview an integer analog frame offset live as the up-down value changes, then on
' OK applies it as a shift to all analog data or only to selected channels. The preview offset is
' reset to zero after OK and on closing.
#Region "Imports"
Imports System.Math
#End Region

Friend Class AnalogUserSyncDialog
    Inherits SmartForm

#Region "Public Procedures"
    Public Overloads Sub LoadOrPop()
        'Done, when the form is about to be loaded here 
        MyUpDownOffset.Value = 0
        MyBase.LoadOrPop()
        Focus()

    End Sub
#End Region

    Private Sub AnalogUserSyncDialog_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Reset playback offset
        EVaRT_dll_Declarations.AnalogGraphs_SetAnalogFramePlaybackOffset(0, SelectedChannels_Option.Checked)
    End Sub
    Private Sub AnalogUserSyncDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Dim lValue As Integer
        On Error GoTo OKButton_Click_Error
        lValue = CInt(MyUpDownOffset.Value)
        If AllChannels_Option.Checked = True Then
            EVaRT_dll_Declarations.LoadedTracks_ShiftAnalogData(lValue)
        Else
            ' With neither option checked, nothing is shifted, but the preview is still cleared
            ' and the dialog hidden.
            If SelectedChannels_Option.Checked = True Then
                EVaRT_dll_Declarations.LoadedTracks_ShiftSelectedAnalogChannels(lValue)
            End If
        End If
        EVaRT_dll_Declarations.AnalogGraphs_SetAnalogFramePlaybackOffset(0, SelectedChannels_Option.Checked)
        Me.Hide()
OKButton_Click_ErrExit:
        Exit Sub
' An error jumps here and leaves the dialog open with the preview offset unchanged.
OKButton_Click_Error:
        Exit Sub
    End Sub
    Private Sub MyUpDownOffset_ValueChanged(sender As Object, e As EventArgs) Handles MyUpDownOffset.ValueChanged
        ' This is only a preview, and the data shifts only on OK.
        EVaRT_dll_Declarations.AnalogGraphs_SetAnalogFramePlaybackOffset(CInt(MyUpDownOffset.Value), SelectedChannels_Option.Checked)

    End Sub
End Class
