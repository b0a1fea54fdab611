''' <summary>
''' Collects a customer name, bug title and description, then builds a plain-text report with
''' machine and application details and opens it in the default mail program through a mailto link.
''' The Email button checks that all three fields are non-empty before EmailBugReport runs. The
''' report is shown in the subject and body boxes first, and only then percent-encoded for the link.
''' Only the customer name goes through the SmartForm WriteExtras/ReadExtras overrides, and Clear
''' empties every field except that name.
''' </summary>
Friend Class BugReporter
    Inherits SmartForm

    Private Property CustomerName As String
        Get
            Return txtCustomerName.Text
        End Get
        Set(value As String)
            txtCustomerName.Text = value
        End Set
    End Property

    Private Property BugName As String
        Get
            Return txtBugName.Text
        End Get
        Set(value As String)
            txtBugName.Text = value
        End Set
    End Property

    Private Property BugDescription As String
        Get
            Return txtBugDesc.Text
        End Get
        Set(value As String)
            txtBugDesc.Text = value
        End Set
    End Property

    Protected Overrides Sub WriteExtras(writer As ConfigFileWriter)
        ' Nothing is written when the box is empty, so only a real name is stored.
        If StrLen(txtCustomerName.Text) > 0 Then
            writer.WriteValue("CustomerName", CustomerName)
        End If
    End Sub

    Protected Overrides Sub ReadExtras(reader As ConfigFileReader)
        Dim tmp As String = reader.ReadValue("CustomerName", "")
        ' A missing or empty stored value falls back to "" and leaves the text box unchanged.
        If StrLen(tmp) > 0 Then
            CustomerName = tmp
        End If
    End Sub

    Private Sub btnEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnEmail.Click
        ' Verify that all fields have been filled out
        If StrLen(CustomerName) = 0 OrElse StrLen(BugName) = 0 OrElse StrLen(BugDescription) = 0 Then
            MsgBox("You must enter a value for all fields")
        Else
            ' All fields have been filled out, email them
            EmailBugReport()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click
        ClearBug()
    End Sub

    Private Sub EmailBugReport()
        ' System Info
        Dim AvailablePhysicalMemory As ULong = My.Computer.Info.AvailablePhysicalMemory
        Dim AvailableVirtualMemory As ULong = My.Computer.Info.AvailableVirtualMemory
        Dim TotalPhysicalMemory As ULong = My.Computer.Info.TotalPhysicalMemory
        Dim TotalVirtualMemory As ULong = My.Computer.Info.TotalVirtualMemory
        Dim OSFullName As String = My.Computer.Info.OSFullName
        Dim OSVersion As String = My.Computer.Info.OSVersion
        Dim OSPlatform As String = My.Computer.Info.OSPlatform
        Dim InstalledCultureInfo As String = My.Computer.Info.InstalledUICulture.ToString

        'Application Info
        Dim NumCameraSlots As Integer = EVaRT_dll_Declarations.System_GetMaxNumberOfCameras()
        Dim NumMarkerSlots As Integer = EVaRT_dll_Declarations.System_GetNumberOfMarkerSlots()
        Dim VersionNumber As String = My.Application.Info.Version.ToString
        VersionNumber += " 64-bit"
        Dim BuildDateSB As New Text.StringBuilder(256) 'buffer for passing through dll
        EVaRT_dll_Declarations.System_GetBuildDate(BuildDateSB)
        Dim BuildDate As String = BuildDateSB.ToString

        ' Put together subject and message
        Dim Subject As String = CustomerName & ": " & BugName
        Dim Message As String = Subject & vbCrLf & vbCrLf & "*****BUG DESCRIPTION*****" & vbCrLf & BugDescription & vbCrLf & "*****CORTEX INFORMATION*****" & vbCrLf & "Version = " & VersionNumber & vbCrLf & "Build Date = " & BuildDate & vbCrLf & "Number of Camera Slots = " & NumCameraSlots & vbCrLf & "Number of Marker Slots = " & NumMarkerSlots & vbCrLf & vbCrLf & "*****SYSTEM INFORMATION*****" & vbCrLf & "Operating System Name = " & OSFullName & vbCrLf & "Operating System Version = " & OSVersion & vbCrLf & "Operating System Platform = " & OSPlatform & vbCrLf & "Culture Info = " & InstalledCultureInfo & vbCrLf & "Physical Memory Total = " & TotalPhysicalMemory & " bytes" & vbCrLf & "Physical Memory Available = " & AvailablePhysicalMemory & " bytes" & vbCrLf & "Virtual Memory Total = " & TotalVirtualMemory & " bytes" & vbCrLf & "Virtual Memory Available = " & AvailableVirtualMemory & " bytes" & vbCrLf

        ' display message
        txtSubject.Text = Subject
        ' Both boxes are filled before MailToEncode runs, so they show readable text rather than
        ' the escaped form.
        txtBody.Text = Message

        ' Encode subject and message
        MailToEncode(Subject)
        ' The parameter is ByRef, so Subject and Message are replaced in place, and the link below
        ' is built from the encoded versions.
        MailToEncode(Message)

        ' Open up new email
        Dim MailTo As String = "mailto:support@vendor.example?subject=" & Subject & "&body=" & Message
        ' If no program handles the mailto link, Process.Start throws and the user is told. The
        ' unsent report stays visible in the boxes.
        Try
            Process.Start(MailTo)
        Catch ex As Exception
            MsgBox("The email program could not be opened. The report shown below was not sent." & vbCrLf & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The customer name is left in place, so a new report can start without retyping it.
    ''' </summary>
    Private Sub ClearBug()
        txtBugName.Clear()
        txtBugDesc.Clear()
        txtBody.Clear()
        txtSubject.Clear()
    End Sub

    ''' <summary>
    ''' Escapes the characters that would end or split the mailto query or its fields. For example,
    ''' "50% &amp; #1" becomes "50%25 &amp; #1", then "50%25 &amp; %231", then "50%25 %26 %231".
    ''' Spaces are left untouched.
    ''' </summary>
    Private Sub MailToEncode(ByRef Str As String)
        ' This replacement has to run first, because running it later would turn the %23 made for
        ' "#" into %2523.
        Str = Str.Replace("%", "%25") 'percent sign, before the others
        Str = Str.Replace("#", "%23") 'number sign
        Str = Str.Replace("""", "%22") 'right quotation marks
        Str = Str.Replace("&", "%26") 'ampersand
        ' Only CR LF pairs are converted, so a lone LF passes through unescaped.
        Str = Str.Replace(vbCrLf, "%0D%0A")
    End Sub

End Class
