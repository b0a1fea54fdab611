' Lets the user compare the streamed focus and zoom encoder readings with the calibration table,
' and shift the whole table so that its base entry matches the current readings. A successful
' shift sets a modified flag, which adds an asterisk to the window title and triggers a save
' prompt on close. RefreshForLoadOrPop clears the flag before redrawing, so each load starts out
' unmodified.
Option Explicit On

Imports System.IO
Imports System.Array

Friend Class CamTrackCal_VerifyTable
    Inherits SmartForm

    ''' <summary>
    ''' Set only when a table shift returns 0; it drives the title asterisk and the save prompt on
    ''' close.
    ''' </summary>
    Private bModified As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        HandleClosing = False
    End Sub

    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()

        bModified = False

        RefreshMe()
    End Sub

    Public Sub RefreshMe()
        CalGrid.RefreshMe()

        lblCurFocus.Text = EncoderValueToString(CamTrackCal_GetFocus())
        lblCurZoom.Text = EncoderValueToString(CamTrackCal_GetZoom())

        Dim TitleString As String = "Verify Encoder Values"
        If bModified Then
            TitleString &= "*"
        End If
        Me.Text = TitleString
    End Sub

    Private Sub btnAdjust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdjust.Click
        Dim Focus As Integer = CamTrackCal_GetFocus()
        Dim Zoom As Integer = CamTrackCal_GetZoom()

        ' Negative results are error codes (-1, -2, -3), and any other value is used as the index
        ' of the base entry.
        Dim FindResult As Integer = CamTrackCal_FindBaseTableEntry()
        If FindResult = -1 Then
            MsgBox("The selected MarkerSet does not have a CamTrak calibration. Cannot adjust table values.")
        ElseIf FindResult = -2 Then
            MsgBox("A base entry could not be found. Cannot adjust table values.")
        ElseIf FindResult = -3 Then
            MsgBox("Multiple base entries were found. Cannot adjust table values.")
        Else
            Dim CurFocus, CurZoom As Integer
            CamTrackCal_GetTableEntryEncoderValues(FindResult, CurFocus, CurZoom)

            ' 9999999 marks a missing reading, and a delta keeps that marker unless both the live
            ' and the table value for its axis are valid. For example, live focus 1200 and table
            ' focus 1000 give FocusDelta 200, while a missing zoom leaves ZoomDelta at 9999999.
            Dim FocusDelta As Integer = 9999999
            Dim ZoomDelta As Integer = 9999999

            If Focus <> 9999999 AndAlso Not CurFocus = 9999999 Then
                FocusDelta = Focus - CurFocus
            End If
            If Zoom <> 9999999 AndAlso Not CurZoom = 9999999 Then
                ZoomDelta = Zoom - CurZoom
            End If

            ' Shifts when at least one axis has a usable delta, and the marker is passed as-is for
            ' the other axis.
            If Not ((FocusDelta = 9999999) AndAlso (ZoomDelta = 9999999)) Then
                'only shift if there is data to shift
                If CamTrackCal_ShiftTableEncoderValues(FocusDelta, ZoomDelta) = 0 Then
                    bModified = True
                End If

                RefreshMe()
            Else
                MsgBox("No valid encoder values are being streamed")
            End If
        End If
    End Sub

    Private Sub btnOkay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkay.Click
        Me.Close()
    End Sub

    Private Sub CamTrackCal_VerifyTable_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bModified Then
            Dim Result As MsgBoxResult = MsgBox("The calibration table has been modifed. Would you like to save your Setup and MarkerSet file?", MsgBoxStyle.YesNoCancel, "Save Changes?")
            If Result = MsgBoxResult.Yes Then
                MainForm.SaveSetup()
                MarkerSetTools.SaveMainMarkerSet()
            ElseIf Result = MsgBoxResult.Cancel Then
                ' Cancel keeps the form open with the flag still set, while No closes it without
                ' saving.
                e.Cancel = True
            End If

        End If
    End Sub

End Class
