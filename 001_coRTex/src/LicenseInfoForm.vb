' Fills a two-column grid with license status for a fixed list of names and sizes the form to fit
' it. The Load handler first measures the window's border and the space below the grid. It then
' calls AddRow for each name, and finally sets the grid and form size from the column widths and
' row count. AddRow asks the native declarations for one value per name and turns it into display
' text.
Imports System.Windows.Forms


Class LicenseInfoForm
    Private Const LICENSE_EXPIRED = -1
    Dim iExtraHeight As Int32
    Dim iExtraWidth As Int32

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub AddRow(ByVal sName As String)
        Dim iRow As Int32
        Dim iDays As Int32
        Dim iLicenseTime As Int32
        Dim iHours As Int32
        Dim iMin As Int32
        Dim iSec As Int32

        iRow = DataGridView1.RowCount
        iDays = EVaRT_dll_Declarations.IsLicensed(sName)
        ' A negative result other than the expired code adds no row, so only licensed or expired
        ' items appear.
        If iDays < 0 Then
            If iDays <> LICENSE_EXPIRED Then Return
        End If

        Dim s As String
        If iDays < 0 Then
            s = "Expired"
        ElseIf iDays = 0 Then
            s = "Never"
        Else
            ' A positive value is taken as seconds remaining: 200000 splits into 2 days, 7 hrs, 30
            ' min and shows as "2 days  7 hrs".
            iLicenseTime = iDays
            iDays = iLicenseTime \ (24 * 60 * 60)
            iLicenseTime = (iLicenseTime Mod (24 * 60 * 60))
            iHours = iLicenseTime \ (60 * 60)
            iLicenseTime = iLicenseTime Mod (60 * 60)
            iMin = iLicenseTime \ 60
            iSec = iLicenseTime Mod 60
            ' Under two days, the days are folded into hours, so 90000 seconds shows as "25 hrs  0
            ' min".
            If iDays < 2 Then
                'show hours and minutes
                If iDays = 0 AndAlso iHours = 0 Then
                    s = CStr(iMin) & " min"
                Else
                    s = CStr((24 * iDays) + iHours) & " hrs  " & CStr(iMin) & " min"
                End If
            ElseIf iDays < 10 Then
                s = CStr(iDays) & " days  " & CStr(iHours) & " hrs"
            Else 'just show days to save room
                Dim dDays As Double
                dDays = iDays - 0.5
                s = CStr(CInt(dDays)) & " days"
            End If
        End If

        ' The grid grows by one row before the cells are written, so iRow, read beforehand,
        ' indexes the new last row.
        DataGridView1.RowCount = DataGridView1.RowCount + 1
        DataGridView1.Item(0, iRow).Value = sName
        DataGridView1.Item(1, iRow).Value = s
    End Sub

    Private Sub LicenseInfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iC As Int32
        Dim iW As Int32
        ' Outer size minus client size gives the border and title bar, and the gap below the grid
        ' is added so the form keeps that margin after resizing.
        iExtraHeight = Me.Height - Me.ClientRectangle.Height
        iExtraWidth = Me.Width - Me.ClientRectangle.Width

        iExtraHeight += (Me.ClientRectangle.Height - DataGridView1.Bottom)

        AddRow("Cortex 9")
        AddRow("Motion Composer")
        AddRow("KinTools RT")
        AddRow("BioFeedTrak")
        AddRow("Skeleton Builder 4")
        AddRow("Calcium 4")
        AddRow("Reference Video 3.0")
        AddRow("CamTrak 9")
        AddRow("Eagle Support")
        AddRow("EMR Plugin")

        'figure the width; for laziness, assume 2 columns
        iW = 0
        For iC = 0 To 2 - 1
            iW += DataGridView1.Columns(iC).Width
        Next
        DataGridView1.Width = iW
        Me.Width = iW + iExtraWidth
        ' Height allows 23 pixels for the header plus 22 per row.
        DataGridView1.Height = 23 + (DataGridView1.RowCount * 22)
        Me.Height = DataGridView1.Top + DataGridView1.Height + iExtraHeight
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        Process.Start("mailto:support@vendor.example?subject=Cortex Licenses")
    End Sub

End Class
