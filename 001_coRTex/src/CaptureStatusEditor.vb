' A grid editing control that shows one check selector per configured capture status and writes
' the checked names, joined by commas, into the "CaptureStatus" metadata of a capture file. The
' grid supplies the parent grid and row index, and that row's Tag must hold the capture file's
' FileInfo, which every editing method reads. InitializeChoices builds the selectors from the
' CaptureStatusConfig grid rows, so it runs again whenever that dialog may have changed them. The
' shared GetImage builds the cell's picture from the same metadata, one 24-pixel slot per status
' in config order.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO

''' <summary>
''' A grid editing control for choosing states (with check marks), which ends up setting the CaptureStatus metadata in the capture file
''' It also has a button for opening a form (CaptureStatusConfig)
''' </summary>


Public Class CaptureStatusEditor
    Implements IDataGridViewEditingControl

    Private m_Parent As DataGridView
    Private m_RowIndex As Integer
    Private m_Value As String
    ''' <summary>
    ''' Stays -1 until InitializeChoices sets it to the stacked height of the selectors.
    ''' </summary>
    Dim m_Height As Integer = -1

    ''' <summary>
    ''' Shared by all instances; each call to InitializeChoices replaces it with the selectors of
    ''' the calling instance.
    ''' </summary>
    Private Shared m_Choices() As CaptureStatusSelector = Nothing
    ''' <summary>
    ''' Created on first use by GetDefaultImage and then reused, so every caller gets the same
    ''' bitmap.
    ''' </summary>
    Private Shared m_EmptyImage As Image = Nothing 'This is the bitmap that is returned when there are no choices
    Private m_ValueChanged As Boolean = False

    Sub New()
        InitializeComponent()
        InitializeChoices()
    End Sub

    Private Sub InitializeChoices()
        ' The controls are copied out before Clear empties the panel, so they can still be
        ' unhooked and disposed, and a rebuild leaves no handler on a disposed selector.
        Dim oldSelectors(m_SelectorPanel.Controls.Count - 1) As Control
        m_SelectorPanel.Controls.CopyTo(oldSelectors, 0)
        m_SelectorPanel.Controls.Clear()
        For Each oc As Control In oldSelectors
            Dim sel As CaptureStatusSelector = TryCast(oc, CaptureStatusSelector)
            If sel IsNot Nothing Then RemoveHandler sel.ValueChanged, AddressOf SelectorValueChanged
            oc.Dispose()
        Next
        Dim nuCount As Integer = CaptureStatusConfig.GetStatusCount()
        ' With no statuses this gives an empty array, and the loops below do nothing.
        ReDim m_Choices(0 To nuCount - 1)

        For i = 0 To nuCount - 1
            m_Choices(i) = New CaptureStatusSelector(CaptureStatusConfig.GetStatusImage(i), CaptureStatusConfig.GetStatusText(i))
        Next
        Dim c As Integer = 0
        For Each o In m_Choices
            m_SelectorPanel.Controls.Add(o)
            o.Top = c
            o.Left = 0
            o.Width = m_SelectorPanel.Width
            o.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            c += o.Height
            AddHandler o.ValueChanged, AddressOf SelectorValueChanged
        Next
        ' The height is the selectors' total, but never less than the two buttons stacked: three
        ' 20-pixel selectors with two 23-pixel buttons give Max(60, 46) = 60.
        m_Height = Math.Max(c, btnEdit.Height + btnOK.Height)
        Me.Height = m_Height
    End Sub

    ''' <summary>
    ''' The list follows m_Choices, which is config order, so checking "C" and then "A" still writes
    ''' "A,C". The file is written at once, before the grid is marked dirty.
    ''' </summary>
    Sub SelectorValueChanged(Sender As CaptureStatusSelector)
        'Get the CSV list of all states selected
        Dim sSelected As String = ""
        For Each o In m_Choices
            If o.IsChecked() Then
                If StrLen(sSelected) <> 0 Then sSelected += ","
                sSelected += o.GetText()
            End If
        Next

        Dim fInfo As FileInfo = CType(m_Parent.Rows(m_RowIndex).Tag, FileInfo)
        Orion_SetMetaData(fInfo.FullName, "CaptureStatus", sSelected, StrLen(sSelected))
        EditingControlDataGridView.NotifyCurrentCellDirty(True)
    End Sub

    Public Function GetMyHeight() As Integer
        Return m_Height
    End Function

    ''' <summary>
    ''' Get an empty 1x1 image
    ''' </summary>
    Public Shared Function GetDefaultImage() As Image
        If m_EmptyImage Is Nothing Then
            m_EmptyImage = New Bitmap(1, 1)
        End If
        Return m_EmptyImage
    End Function

    Public Sub ApplyCellStyleToEditingControl(dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
    End Sub

    Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Get
            Return m_Parent
        End Get
        Set(value As DataGridView)
            m_Parent = value
        End Set
    End Property

    Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
        Get
            ' The setter ignores its value; the formatted value is always rebuilt from the file's
            ' metadata.
            Return GetEditingControlFormattedValue(CType(0, DataGridViewDataErrorContexts))
        End Get
        Set(value As Object)
        End Set
    End Property

    Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Get
            Return m_RowIndex
        End Get
        Set(value As Integer)
            m_RowIndex = value
        End Set
    End Property

    Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
        Get
            Return m_ValueChanged
        End Get
        Set(value As Boolean)
            m_ValueChanged = value
        End Set
    End Property

    Public Function EditingControlWantsInputKey(keyData As Keys, dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
        ' Returning False for every key leaves all keyboard handling to the grid.
        Return False
    End Function

    Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
        Get
            Return Cursors.Default
        End Get
    End Property

    Public Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
        Dim sCapFileName = CType(m_Parent.Rows(m_RowIndex).Tag, FileInfo).FullName
        Return CaptureStatusEditor.GetImage(sCapFileName)
    End Function


    Public Shared Function GetImage(CapFileName As String) As Image
        ' Under Option Compare Text ".CAP" matches as well; any other extension gets the 1x1
        ' default image.
        If Path.GetExtension(CapFileName) <> ".cap" Then Return GetDefaultImage()
        Dim sStatus() As String = Nothing
        If StrLen(CapFileName) > 0 AndAlso File.Exists(CapFileName) Then
            Dim iLen As Integer = Orion_GetMetaDataLength(CapFileName, "CaptureStatus")
            ' The buffer holds one more character than the reported metadata length.
            Dim sb As New StringBuilder(iLen + 1)
            Orion_GetMetaData(CapFileName, "CaptureStatus", sb)
            sStatus = sb.ToString.Split(","c)
        End If
        ' PutInOrder moves known status names into config order and appends any others after them.
        If sStatus IsNot Nothing Then sStatus = CaptureStatusConfig.PutInOrder(sStatus)
        Dim resultImage As Image = GetDefaultImage()
        If sStatus IsNot Nothing Then
            Dim nImages As Integer = 0
            ' The first pass counts only the names with an image, so the bitmap is exactly wide
            ' enough: three found images give a 72x24 bitmap.
            For Each n In sStatus
                Dim img As Image = CaptureStatusConfig.FindStatusImage(n)
                If img IsNot Nothing Then nImages += 1
            Next
            If nImages <> 0 Then
                resultImage = New Bitmap(nImages * 24, 24)
                Dim g As Graphics = Graphics.FromImage(resultImage)
                Dim pos As Single = 0
                For Each n In sStatus
                    Dim img As Image = CaptureStatusConfig.FindStatusImage(n)
                    If img IsNot Nothing Then
                        Dim w As Single = img.Width
                        Dim h As Single = img.Height
                        ' Scaling keeps the aspect ratio: a 48x32 image becomes 36x24 here, then
                        ' 24x16 below, and is drawn with a 4-pixel top pad.
                        If h > 24 Then
                            Dim wh As Single = 24 / h
                            h = 24
                            w = w * wh
                        End If
                        If w > 24 Then
                            Dim hw As Single = 24 / w
                            w = 24
                            h = h * hw
                        End If
                        Dim leftpad As Single = (24 - w) / 2
                        Dim toppad As Single = (24 - h) / 2
                        Dim rgs As New RectangleF(0, 0, img.Width, img.Height)
                        Dim rgd As New RectangleF(pos + leftpad, toppad, w, h)
                        g.DrawImage(img, rgd, rgs, GraphicsUnit.Pixel)
                        ' The position moves only when an image is drawn, so unknown names leave
                        ' no gaps.
                        pos += 24
                    End If
                Next
                g.Dispose()
            End If
        End If
        Return resultImage
    End Function

    Public Sub PrepareEditingControlForEdit(selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        Dim sCapFileName As String = CType(m_Parent.Rows(m_RowIndex).Tag, FileInfo).FullName
        ' If the file is missing, the selectors keep whatever checks they already had.
        If StrLen(sCapFileName) > 0 AndAlso File.Exists(sCapFileName) Then
            Dim iLen As Integer = Orion_GetMetaDataLength(sCapFileName, "CaptureStatus")
            Dim sb As New StringBuilder(iLen + 1)
            Orion_GetMetaData(sCapFileName, "CaptureStatus", sb)
            Dim sStatus() As String = sb.ToString.Split(","c)
            For Each o In m_Choices
                o.SetCheckFromStatus(sStatus)
            Next
        End If
    End Sub

    Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
        Get
            Return False
        End Get
    End Property

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Ends the edit and hands control back to the grid.
        m_Parent.EndEdit()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' After the dialog closes, the selectors are rebuilt and rechecked from the file, and the
        ' file list is refreshed so its status images match the new config.
        CaptureStatusConfig.ShowDialog()
        InitializeChoices()
        PrepareEditingControlForEdit(False)
        frmQuickFiles.RefreshFileListStatus()
    End Sub
End Class
