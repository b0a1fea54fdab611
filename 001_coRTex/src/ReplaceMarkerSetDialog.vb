' Lets the user pick a marker set file from the current directory and passes the choice back to
' the caller. Each load or pop resets the result to Cancel and lists the .mars and .prop files
' found there. Replace or Cancel then set m_DialogRet and the chosen name before closing, and the
' caller reads SelectedMarkerSetFile afterwards.
Imports System.IO
Friend Class ReplaceMarkerSetDialog
    Inherits SmartForm

    Private m_SelectedFileName As String = Nothing

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Protected Overrides Sub RefreshForLoadOrPop()
        MyBase.RefreshForLoadOrPop()

        ' Cancel is the default, so closing the form any other way reports no choice.
        m_DialogRet = Windows.Forms.DialogResult.Cancel
        msList.Items.Clear()

        ' Only bare file names are listed, so the selected name is relative to the working
        ' directory at the time of listing.
        Dim files As String() = Directory.GetFiles(FileSystem.CurDir)
        For Each f As String In files
            If f.EndsWith(".mars") OrElse f.EndsWith(".prop") Then
                msList.Items.Add(Path.GetFileName(f))
            End If
        Next

        m_SelectedFileName = Nothing

    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        If msList.SelectedItem Is Nothing Then
            m_DialogRet = Windows.Forms.DialogResult.Cancel
            m_SelectedFileName = Nothing
        Else
            m_DialogRet = Windows.Forms.DialogResult.OK
            m_SelectedFileName = msList.SelectedItem.ToString
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_DialogRet = Windows.Forms.DialogResult.Cancel
        m_SelectedFileName = Nothing
        Me.Close()
    End Sub

#Region "PROPERTIES"
    Public ReadOnly Property SelectedMarkerSetFile() As String
        Get
            Return Me.m_SelectedFileName
        End Get
    End Property
#End Region

End Class
