''' <summary>
''' Edits the options for a C3D import, held in one structure: per-channel gains, the up axis and
''' four marker flags. RefreshForLoadOrPop builds one ChannelInput row per channel from that
''' structure and copies the flags into the controls. UItoImportData copies them back when either
''' button closes the form. ReadExtras and WriteExtras save and load the same fields through the
''' config reader and writer under named keys. Callers must fill ImportData, including nChannels and
''' the packed names, before RefreshForLoadOrPop runs, because the rows are built from it.
''' </summary>
Friend Class C3DImportDialog
    Inherits coRTex.SmartForm

    '================================================================
    ' Private members
    '================================================================
    Private m_importData As DataTypes.structC3DImportData
    Private m_channelInputs() As ChannelInput

   
    '================================================================
    ' Properties
    '================================================================
    Friend Property ImportData() As DataTypes.structC3DImportData
        Get
            Return m_importData
        End Get
        Set(ByVal value As DataTypes.structC3DImportData)
            m_importData = value
        End Set
    End Property

    '================================================================
    ' Constructor
    '================================================================
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_importData = Nothing
        ' The gain array holds channels 0 to 319, so nChannels and NumChannelGains must stay at or
        ' below 320.
        m_importData.iChannelGains = New Integer(319) {}
        ' Names are packed into fixed 256-character slots, one per channel, which gives 320 × 256
        ' = 81920.
        m_importData.strChannelNames = New Char(81920) {}
        For i As Integer = 0 To 319
            ' -1 is also the default ReadExtras uses when a ChannelGain key is missing.
            m_importData.iChannelGains(i) = -1
        Next i
    End Sub


    '================================================================
    ' Overrides
    '================================================================
    Protected Overrides Sub RefreshForLoadOrPop()
        'Add the channels for the top section
        Dim xMargin As Integer = 20
        Dim yMargin As Integer = 15
        ' When nChannels is 0 this gives an empty array, so both loops below do nothing.
        ReDim m_channelInputs(m_importData.nChannels - 1)
        ChannelPanel.Controls.Clear()
        Dim maxChannelWidth As Integer = ChannelPanel.Width - 2 * xMargin
        For c As Integer = 0 To m_importData.nChannels - 1
            ' Channel c's name starts at offset 256 * c. For example, channel 2 reads characters
            ' 512 to 767, and Trim removes the surrounding whitespace.
            Dim strName As String = New String(m_importData.strChannelNames, 256 * c, 256)
            strName = strName.Trim()
            Dim newInputWindow As New ChannelInput(strName)
            ChannelPanel.Controls.Add(newInputWindow)
            newInputWindow.Location = New Point(xMargin, yMargin)
            newInputWindow.Anchor = (AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top)
            ' Rows stack from top to bottom with a 1-pixel gap between them.
            yMargin += newInputWindow.Height + 1

            m_channelInputs(c) = newInputWindow

            newInputWindow.SetGainSetting(m_importData.iChannelGains(c))
            ' The widest row sets the common width, which is never less than the panel width minus
            ' both margins. Every row is then widened to match it.
            maxChannelWidth = Math.Max(maxChannelWidth, newInputWindow.Width)
        Next c
        For Each ci As ChannelInput In m_channelInputs
            ci.Width = maxChannelWidth
        Next ci

        ' Starts as Cancel, so only the OK button changes the result to OK.
        Me.m_DialogRet = DialogResult.Cancel

        Me.ForceOneSubjectCB.Checked = Me.ImportData.bForceOneSubject
        Me.NamesDescCB.Checked = Me.ImportData.bMarkerNamesFromDesc
        Me.IgnoreStarMarkersCB.Checked = Me.ImportData.bIgnoreStarMarkers
        Me.CompressUnnamedCB.Checked = Me.ImportData.bCompressUnnamed

        YUpRB.Checked = (ImportData.iUpAxis = 1)
        ' Any up-axis value other than 1 shows as Z up.
        ZUpRB.Checked = Not (ImportData.iUpAxis = 1)

        'If there are no channels then we just disable the channel groupbox
        ChannelGB.Enabled = (Me.m_importData.nChannels > 0)
    End Sub

    Private Sub UItoImportData()
        'Save the first bit of info (the channel gains)
        Dim i As Integer
        ' Uses the row count built by RefreshForLoadOrPop, so that method must have run first.
        Dim numChannels As Integer = m_channelInputs.Length
        For i = 0 To numChannels - 1
            m_importData.iChannelGains(i) = m_channelInputs(i).GetGainSetting()
        Next i

        'Save the up vector
        If YUpRB.Checked Then
            m_importData.iUpAxis = 1
        Else
            ' Z up is stored as 2.
            m_importData.iUpAxis = 2
        End If

        m_importData.bMarkerNamesFromDesc = NamesDescCB.Checked
        m_importData.bForceOneSubject = ForceOneSubjectCB.Checked
        m_importData.bIgnoreStarMarkers = IgnoreStarMarkersCB.Checked
        m_importData.bCompressUnnamed = CompressUnnamedCB.Checked
    End Sub


    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        UItoImportData()
        Me.m_DialogRet = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        UItoImportData()
        Me.m_DialogRet = DialogResult.Cancel
        Me.Close()
    End Sub

    Protected Overrides Sub ReadExtras(ByVal reader As coRTex.ConfigFileReader)
        Dim numGains As Integer
        Dim i As Integer
        ' A missing key falls back to the default passed in, so a fresh config gives all flags
        ' off.
        m_importData.bMarkerNamesFromDesc = reader.ReadValue("DescNames", False)

        m_importData.bForceOneSubject = reader.ReadValue("ForceOneSubject", False)
        m_importData.bIgnoreStarMarkers = reader.ReadValue("IgnoreStarMarkers", False)
        m_importData.bCompressUnnamed = reader.ReadValue("CompressUnnamed", False)

        ' True maps to 1 (Y up) and anything else maps to 0, which RefreshForLoadOrPop shows as Z
        ' up.
        m_importData.iUpAxis = CInt(IIf(reader.ReadValue("UpAxisY", False), 1, 0))

        ' The number of gains comes from the file, not from nChannels.
        numGains = reader.ReadValue("NumChannelGains", 0)
        For i = 0 To numGains - 1
            m_importData.iChannelGains(i) = reader.ReadValue("ChannelGain" & CType(i, String), -1)
        Next i
    End Sub
    Protected Overrides Sub WriteExtras(ByVal writer As coRTex.ConfigFileWriter)
        Dim i As Integer
        writer.WriteValue("DescNames", m_importData.bMarkerNamesFromDesc)

        writer.WriteValue("ForceOneSubject", m_importData.bForceOneSubject)
        writer.WriteValue("IgnoreStarMarkers", m_importData.bIgnoreStarMarkers)
        writer.WriteValue("CompressUnnamed", m_importData.bCompressUnnamed)

        writer.WriteValue("UpAxisY", m_importData.iUpAxis = 1)

        ' Writing nChannels as the count makes ReadExtras read back the same keys. For example, 4
        ' channels give ChannelGain0 through ChannelGain3.
        writer.WriteValue("NumChannelGains", m_importData.nChannels)
        For i = 0 To m_importData.nChannels - 1
            writer.WriteValue("ChannelGain" & CType(i, String), m_importData.iChannelGains(i))
        Next i
    End Sub
End Class
