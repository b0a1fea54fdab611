' Declares the fields and the designer-side disposal for a scripting form built on SmartForm. The
' fields hold a script control, two object hashtables, folder paths, an executor timeout in
' milliseconds, button and function-name lists, and flags for initialization, running state,
' sorting and drag tracking. Dispose releases the designer's component container before handing
' off to the base form. A Win32 SendMessage import and two edit-control message codes allow direct
' messaging to a window handle.
Imports System.Threading

Imports System.Runtime.InteropServices
Imports System.IO

Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

Imports DevComponents.DotNetBar

Imports coRTex.coRTexScripting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class SkyForm
    Inherits SmartForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The container is released only when Disposing is true, meaning Dispose was called
        ' explicitly; managed components are left alone during finalization.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's own handle is released even when
        ' finalizing.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents OutputText As System.Windows.Forms.RichTextBox

#Region "Declarations"

    Public m_objScriptCtl As SkyScript
    Public m_StoredObjects_Live As Hashtable
    Public m_StoredObjects_Post As Hashtable
    Public m_strGlobalSkyFolder, m_strNetworkSkyFolder As String

    Private m_objEVaRT As Sky.swCortex
    Private m_objSkyHelper As Sky.SkyHelper
    Private m_strSkyFunctionDocsFolder As String

    'Gets the timeout in MS for the script executor.
    Public m_iTimeout As Integer

    'Buttons
    Private m_Buttons As ArrayList

    Private m_bInitialized As Boolean

    Private m_strCopyFilePath As String

    'The window which handles the dockable popups...
    Private m_SkyPopup As ScriptPopup

    Private m_bRunningTheScript As Boolean
    Private m_bDoSort As Boolean
    Private m_strSkyFunctionDocFile As String

    Private m_DragEntered As Boolean
    Private m_DragStartedBy As Object

    Private NodeMasters() As NodeMaster

    Private m_PluginFunctionList As List(Of String)
    Private m_SkyFunctionList As List(Of String)

    ''' <summary>
    ''' These are Win32 edit-control message codes for the wMsg argument of SkySendMessage below.
    ''' </summary>
    Private Const EM_GETFIRSTVISIBLELINE As Integer = 206
    Private Const EM_LINESCROLL As Integer = 182

    ''' <summary>
    ''' Auto lets the runtime choose the ANSI or Unicode SendMessage entry point, and Alias keeps
    ''' the Win32 name out of this class; wparam and lparam are typed as Integer, so they carry
    ''' 32-bit values only.
    ''' </summary>
    Private Declare Auto Function SkySendMessage Lib "User32.dll" Alias "SendMessage" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wparam As Integer, ByVal lparam As Integer) As Integer

#End Region

End Class
