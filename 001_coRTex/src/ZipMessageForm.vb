' ZipMessageForm is a progress window for zip operations, with a text log, a progress bar with a
' label, and an OK button the caller can relabel or disable. Callers append lines, then set or
' step the progress bar. The progress calls repaint the bar and process pending window messages,
' so the dialog stays responsive during work on the UI thread. ZipErrorMessage turns a numeric zip
' result code into readable text for the log.
Option Strict Off
Option Explicit On
Partial Friend Class ZipMessageForm
    Inherits SmartForm
    Private Sub ButtonOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles buttonOK.Click
        Me.Close()
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' Moving the caret to the end after every change keeps the newest appended line in view.
        Text1.SelectionStart = Len(Text1.Text)
    End Sub

    Sub AppendText(ByVal mes As String)
        Text1.AppendText(mes & ControlChars.CrLf)
    End Sub

    Sub ClearText()
        Text1.Clear()
    End Sub

    Sub IncrementProgressBar(ByVal incAmount As Integer)

        ' Only the upper bound is clamped, e.g. value 95, maximum 100 and increment 10 gives 100
        ' instead of 105.
        If ProgressBar1.Value + incAmount > ProgressBar1.Maximum Then
            ProgressBar1.Value = ProgressBar1.Maximum
        Else
            ProgressBar1.Value += incAmount
        End If

        ProgressBar1.Refresh()
        ' DoEvents lets the form paint and handle clicks while the caller keeps working on the UI
        ' thread.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    Sub SetProgressBar(ByVal value As Integer)
        ' There is no clamping here; a value outside Minimum to Maximum makes ProgressBar.Value
        ' throw ArgumentOutOfRangeException.
        ProgressBar1.Value = value
        ProgressBar1.Refresh()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Sub SetProgressBarToMin()
        SetProgressBar(ProgressBar1.Minimum)
    End Sub

    Sub SetProgressBarToMax()
        SetProgressBar(ProgressBar1.Maximum)
    End Sub

    Sub HideProgressBar()
        ProgressBar1.Hide()
    End Sub

    Sub ShowProgressBar()
        ProgressBar1.Show()
    End Sub

    Sub ShowProgressBarLabel()
        Label1.Show()
    End Sub

    Sub HideProgressBarLabel()
        Label1.Hide()
    End Sub

    Sub SetProgressBarRange(ByVal min As Integer, ByVal max As Integer)
        ProgressBar1.Minimum = min
        ProgressBar1.Maximum = max
    End Sub

    Sub SetOkEnabled(ByVal enabled As Boolean)
        buttonOK.Enabled = enabled
    End Sub

    Sub SetOkButtonText(ByVal msg As String)
        buttonOK.Text = msg
    End Sub

    ''' <summary>
    ''' Maps each listed code to its own text, e.g. 14 gives the output write error message, and 0
    ''' means success. Any other code, such as 1 or 17, falls to the default and gives "Unknown
    ''' error (17)" with the number included.
    ''' </summary>
    Function ZipErrorMessage(ByVal iErrorCode As Integer) As String

        Dim msgOut As String

        Select Case (iErrorCode)
            Case 0
                msgOut = "no errors or warnings detected"
            Case 2
                msgOut = "The zipfile is either truncated or damaged in some way (e.g., bogus internal offsets) that makes it appear to be truncated."
            Case 3
                msgOut = "The structure of the zipfile is invalid; for example, it may have been corrupted by a text-mode (ASCII) transfer."
            Case 4
                msgOut = "Zip was unable to allocate sufficient memory to complete the command."
            Case 5
                msgOut = "Internal logic error. (This should never happen; it indicates a programming error of some sort.)"
            Case 6
                msgOut = "ZipSplit was unable to create an archive of the specified size because the compressed size of a single included file is larger than the requested size. (Note that Zip and ZipSplit still do not support the creation of PKWARE-style multi-part archives.)"
            Case 7
                msgOut = "The format of a zipfile comment was invalid."
            Case 8
                msgOut = "Testing (-T option) failed due to errors in the archive, insufficient memory to spawn UnZip, or inability to find UnZip."
            Case 9
                msgOut = "Zip was interrupted by user (or superuser) action."
            Case 10
                msgOut = "Zip encountered an error creating or using a temporary file"
            Case 11
                msgOut = "Reading or seeking (jumping) within an input file failed."
            Case 12
                msgOut = "There was nothing for Zip to do (e.g., zip foo.zip)."
            Case 13
                msgOut = "The zipfile was missing or empty (typically when updating or freshening)."
            Case 14
                msgOut = "Zip encountered an error writing to an output file (typically the archive); for example, the disk may be full."
            Case 15
                msgOut = "Zip could not open an output file (typically the archive) for writing."
            Case 16
                msgOut = "The command-line parameters were specified incorrectly."
            Case 18
                msgOut = "Zip could not open a specified file for reading; either it doesn't exist or the user running Zip doesn't have permission to read it."
            Case Else
                msgOut = "Unknown error (" & iErrorCode & ")"
        End Select

        Return msgOut

    End Function

End Class
