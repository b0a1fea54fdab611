' Each row shows one channel's name and converts its combo selection to and from an integer gain.
' Text comparison makes the item match in SetGainSetting case-insensitive.
Option Compare Text

Friend Class ChannelInput

    Public Sub New(ByVal name As String, Optional ByVal iInitialVoltage As Integer = 0)
        InitializeComponent()

        name = name.Trim()
        Me.ChannelName.Text = name

        VoltageCombo.SelectedIndex = iInitialVoltage
    End Sub

    '================================================================
    ' Methods for setting and retrieving the settings
    '================================================================
    Public Function GetGainSetting() As Integer
        Return ConvertStringToGain(VoltageCombo.Text)
    End Function

    Public Sub SetGainSetting(ByVal setting As Integer)
        Dim strGain As String = ConvertGainToString(setting)
        ' If no item matches, the selection stays unchanged. If several match, the last one wins.
        For i As Integer = 0 To VoltageCombo.Items.Count - 1
            If CType(VoltageCombo.Items(i), String) = strGain Then
                VoltageCombo.SelectedIndex = i
            End If
        Next i
    End Sub

End Class
