' Holds the C3D export settings behind one shared dialog instance. Shared properties read and
' write controls on that instance directly, and a shared list of marker-set entries feeds the grid
' of export flags. Before each showing, LoadOrPop rebuilds that list from the marker sets the
' native library reports for CAP_POST, keeping earlier flags by name. Read and Write move the
' options and flags to and from a config group. With Option Compare Text in force, the marker-set
' name and group-name comparisons here ignore case.
Option Compare Text

Imports System.Text
Imports Cortex_DataClasses.VideoData
Imports EVaRT_dll_Declarations

Friend Class C3DExportDialog
    Inherits FileDialogExtenders.FileDialogControlBase

    ''' <summary>
    ''' One grid row, pairing a marker-set name with whether that set is exported.
    ''' </summary>
    Public Class sMarkerSetExport
        Public Sub New(_name As String, _export As Boolean)
            MarkerSetName = _name
            Export = _export
        End Sub

        Public Property MarkerSetName As String
        Public Property Export As Boolean
    End Class

    ''' <summary>
    ''' Created once for the type; every shared member works through this instance, so its controls
    ''' keep option state between showings.
    ''' </summary>
    Private Shared m_Instance As New C3DExportDialog()

    Private Sub New()
        InitializeComponent()

        ' RefreshMarkerSetList replaces the list object, so it must rebind the grid each time.
        msGrid.DataSource = m_Exports

        FileDlgCaption = My.Resources.strExportC3DFile

    End Sub

    ''' <summary>
    ''' After a refresh, entry order follows the native marker-set index, which GetExportFlags
    ''' relies on.
    ''' </summary>
    Private Shared m_Exports As New List(Of sMarkerSetExport)

    ''' <summary>
    ''' Refreshes first so the grid matches the marker sets present at the moment of showing.
    ''' </summary>
    Public Shared Function LoadOrPop(Optional parentForm As System.Windows.Forms.Form = Nothing) As System.Windows.Forms.DialogResult
        RefreshMarkerSetList()
        Return m_Instance.ShowDialog(parentForm)
    End Function

    Public Shared Property FileName As String
        Get
            Return m_Instance.FileDlgFileName
        End Get
        Set(value As String)
            m_Instance.FileDlgFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Flags are by list position in a fixed 71-slot array, and unused slots stay False. Example:
    ''' three sets flagged True, False, True give b(0..2) = True, False, True and b(3..70) = False.
    ''' </summary>
    Public Shared Function GetExportFlags() As Boolean()
        Dim b(70) As Boolean
        For i = 0 To m_Exports.Count - 1
            b(i) = m_Exports(i).Export
        Next
        Return b
    End Function

    ''' <summary>
    ''' Codes are 0 none, 1 marker-set name, 2 letter and 3 number. The getter falls back to 0 when
    ''' none of the other three buttons is checked, and the setter maps any unknown value to none.
    ''' </summary>
    Public Shared Property LabelPrefixOption As Integer
        Get
            If (m_Instance.rbLabelMS.Checked) Then
                Return 1
            ElseIf (m_Instance.rbLabelLetter.Checked) Then
                Return 2
            ElseIf (m_Instance.rbLabelNumber.Checked) Then
                Return 3
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            Select Case value
                Case 0
                    m_Instance.rbLabelNone.Checked = True
                Case 1
                    m_Instance.rbLabelMS.Checked = True
                Case 2
                    m_Instance.rbLabelLetter.Checked = True
                Case 3
                    m_Instance.rbLabelNumber.Checked = True
                Case Else
                    m_Instance.rbLabelNone.Checked = True
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Uses the same 0 to 3 codes as LabelPrefixOption, for descriptions.
    ''' </summary>
    Public Shared Property DescPrefixOption As Integer
        Get
            If (m_Instance.rbDescMS.Checked) Then
                Return 1
            ElseIf (m_Instance.rbDescLetter.Checked) Then
                Return 2
            ElseIf (m_Instance.rbDescNumber.Checked) Then
                Return 3
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            Select Case value
                Case 0
                    m_Instance.rbDescNone.Checked = True
                Case 1
                    m_Instance.rbDescMS.Checked = True
                Case 2
                    m_Instance.rbDescLetter.Checked = True
                Case 3
                    m_Instance.rbDescNumber.Checked = True
                Case Else
                    m_Instance.rbDescNone.Checked = True
            End Select
        End Set
    End Property

    Public Shared Property LongNamesOption As Boolean
        Get
            Return m_Instance.cbLongNames.Checked
        End Get
        Set(value As Boolean)
            m_Instance.cbLongNames.Checked = value
        End Set
    End Property

    Public Shared Property UnnamedOption As Boolean
        Get
            Return m_Instance.cbUnnamed.Checked
        End Get
        Set(value As Boolean)
            m_Instance.cbUnnamed.Checked = value
        End Set
    End Property

    Public Shared Property TimecodeOption As Boolean
        Get
            Return m_Instance.cbTimecode.Checked
        End Get
        Set(value As Boolean)
            m_Instance.cbTimecode.Checked = value
        End Set
    End Property

    Public Shared Property VirtualOption() As Boolean
        Get
            Return m_Instance.cbVirtualMarkers.Checked
        End Get
        Set(ByVal value As Boolean)
            m_Instance.cbVirtualMarkers.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Updates every entry whose name matches, ignoring case, without refreshing the list first. It
    ''' returns False for a set not yet listed, and the grid is redrawn only when something changed.
    ''' </summary>
    Public Shared Function SetMarkerSetExport(strName As String, bExport As Boolean) As Boolean
        Dim b As Boolean = False
        For Each ms As sMarkerSetExport In m_Exports
            If (ms.MarkerSetName = strName) Then
                ms.Export = bExport
                b = True
            End If
        Next
        If (b) Then m_Instance.msGrid.Refresh()
        Return b
    End Function

    ''' <summary>
    ''' Refreshes first so the flag reaches every marker set currently reported, not just those
    ''' already listed.
    ''' </summary>
    Public Shared Sub SetAllMarkerSetExports(bExport As Boolean)
        RefreshMarkerSetList()
        For Each ms As sMarkerSetExport In m_Exports
            ms.Export = bExport
        Next
        m_Instance.msGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Builds a fresh list in native index order with Export defaulting to True, then copies each
    ''' flag from an old entry of the same name. Example: old {A False, B True} and current sets A,
    ''' C give {A False, C True}, and B is dropped.
    ''' </summary>
    Private Shared Sub RefreshMarkerSetList()
        Dim newList As New List(Of sMarkerSetExport)

        Dim nMS As Integer = EVaRT_dll_Declarations.Orion_GetNumberOfMarkerSets(CAP_POST)
        For i = 0 To nMS - 1
            ' The name buffer has a capacity of 256 characters.
            Dim sb As New StringBuilder(256)
            Call EVaRT_dll_Declarations.Orion_GetMarkerSetName(CAP_POST, i, sb)
            newList.Add(New sMarkerSetExport(sb.ToString, True))
        Next

        For Each ms As sMarkerSetExport In newList
            For Each msOld In m_Exports
                If (ms.MarkerSetName = msOld.MarkerSetName) Then
                    ms.Export = msOld.Export
                    Exit For
                End If
            Next
        Next

        m_Exports = newList

        m_Instance.msGrid.AutoGenerateColumns = False ' Need to disable auto column generation since though visible = False, autoGenerate still causes a new column to be created with PropertyName
        'get data
        m_Instance.msGrid.DataSource = m_Exports

    End Sub

    Public Shared Sub Read(reader As ConfigFileReader)
        reader.EnterGroup("C3DExportDialog")
        Dim nVal As Integer = -1
        nVal = reader.ReadValue("LabelPrefix", -1)
        ' A missing newer key falls back to the older one, whose nonzero codes are one lower. Old
        ' 1 becomes 2 (letter), old 2 becomes 3, and 0 stays none.
        If (nVal = -1) Then
            nVal = reader.ReadValue("LabelPrefixOption", 0) ' this will read the old option value, so add 1
            If (nVal <> 0) Then nVal = nVal + 1
        End If
        LabelPrefixOption = nVal

        ' Description codes are stored unshifted under both keys.
        nVal = reader.ReadValue("DescPrefix", -1)
        If (nVal <> -1) Then
            DescPrefixOption = nVal
        Else
            DescPrefixOption = reader.ReadValue("DescPrefixOption", 0)
        End If

        ' Order matters here. A stored LabelPrefix of 1 first forces long names on, but a stored
        ' False here then unchecks it. That fires cbLongNames_CheckedChanged, which resets the
        ' label prefix to 0.
        LongNamesOption = reader.ReadValue("AllowLongNames", False)
        UnnamedOption = reader.ReadValue("ExportUnnamed", False)
        TimecodeOption = reader.ReadValue("ExportTimecode", False)
        VirtualOption = reader.ReadValue("ExportVirtual", True)

        ' Replaces the list with the stored entries, skipping empty names, without rebinding the
        ' grid. The next RefreshMarkerSetList merges these flags into the live marker sets and
        ' rebinds.
        m_Exports = New List(Of sMarkerSetExport)

        Dim nGroups = reader.GetNumGroups()
        For i = 0 To nGroups - 1
            If (reader.GetGroupName(i) = "MarkerSet") Then
                reader.EnterGroup(i)
                Dim strName As String = reader.ReadValue("Name", "")
                Dim bExport As Boolean = reader.ReadValue("Export", True)
                If (StrLen(strName) > 0) Then
                    m_Exports.Add(New sMarkerSetExport(strName, bExport))
                End If
                reader.ExitGroup()
            End If
        Next

        ' Only a nonzero stored value changes the library setting, so zero leaves the current
        ' setting as it is.
        Dim nExcludeManuGroup As Integer = reader.ReadValue("ExcludeManufacturerGroup", 0)
        If (nExcludeManuGroup <> 0) Then Call EVaRT_dll_Declarations.C3D_SetExcludeManufacturerGroup(1)

        reader.ExitGroup()
    End Sub

    ''' <summary>
    ''' Writes only the newer prefix keys, so a file written here never takes Read's old-key
    ''' fallback.
    ''' </summary>
    Public Shared Sub Write(writer As ConfigFileWriter)
        writer.BeginGroup("C3DExportDialog")

        writer.WriteValue("LabelPrefix", LabelPrefixOption)
        writer.WriteValue("DescPrefix", DescPrefixOption)
        writer.WriteValue("AllowLongNames", LongNamesOption)
        writer.WriteValue("ExportUnnamed", UnnamedOption)
        writer.WriteValue("ExportTimecode", TimecodeOption)
        writer.WriteValue("ExportVirtual", VirtualOption)

        If (m_Exports IsNot Nothing) Then
            For Each ms As sMarkerSetExport In m_Exports
                writer.BeginGroup("MarkerSet")
                writer.WriteValue("Name", ms.MarkerSetName)
                writer.WriteValue("Export", ms.Export)
                writer.EndGroup()
            Next
        End If

        ' Written only when set, so a missing key reads back as 0.
        Dim nExcludeManuGroup As Integer = C3D_GetExcludeManufacturerGroup()
        If (nExcludeManuGroup <> 0) Then writer.WriteValue("ExcludeManufacturerGroup", 1)

        writer.EndGroup()
    End Sub

    ''' <summary>
    ''' The message appears only while g_bInit is set, but long names are turned on either way. That
    ''' change re-enters cbLongNames_CheckedChanged, which does nothing because the box is now
    ''' checked.
    ''' </summary>
    Private Sub rbLabelMS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbLabelMS.CheckedChanged
        ' Must use long names for this option
        If (rbLabelMS.Checked) AndAlso (Not LongNamesOption) Then
            If (g_bInit) Then MsgBox("This option requires the 'Allow Long Names' option to be enabled. It has been enabled.", MsgBoxStyle.OkOnly, Nothing)
            LongNamesOption = True
        End If
    End Sub

    ''' <summary>
    ''' This is the converse rule. Resetting to 0 checks rbLabelNone and unchecks rbLabelMS, whose
    ''' handler then does nothing.
    ''' </summary>
    Private Sub cbLongNames_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLongNames.CheckedChanged
        If (Not cbLongNames.Checked) AndAlso (LabelPrefixOption = 1) Then
            If (g_bInit) Then MsgBox("This option must enabled for the Marker name prefix setting: 'MarkerSet name'. " & _
                                   "The Marker name prefix option has been changed to 'NONE'.", MsgBoxStyle.OkOnly, Nothing)
            LabelPrefixOption = 0
        End If
    End Sub

End Class
