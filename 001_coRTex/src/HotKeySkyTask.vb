' Defines a hotkey task that runs a stored sky script file through the shared sky form. Three
' shared menu items act as the categories that such tasks are filed under.
Option Explicit On

Imports System.Drawing.Imaging

Friend Class HotKeySkyTask
  Inherits HotKeyTask

  Private m_SkyFileName As String

  Friend Shared CAT_SKY_LOCAL As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Local Sky Scripts")
  Friend Shared CAT_SKY_GLOBAL As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("Global Sky Scripts")
  Friend Shared CAT_SKY_NETWORK As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem("My Sky Scripts")

  Public Sub New(ByVal desc As String, ByVal fileName As String, ByVal cat As System.Windows.Forms.ToolStripMenuItem)
    MyBase.New(Nothing, desc, cat, -1, True)
    Me.m_SkyFileName = fileName
  End Sub

  ''' <summary>
  ''' Returns True only after passing the stored file name to SourceScript when ModeIsValid accepts
  ''' progMode; otherwise it does nothing and returns False.
  ''' </summary>
  Public Overrides Function Perform(ByVal progMode As Int32) As Boolean

    If ModeIsValid(progMode) Then
      GlobalScope.frmSky.SourceScript(Me.m_SkyFileName)
      Return True
    Else
      Return False
    End If
  End Function

End Class
