' Option Compare Text makes = on strings in this file ignore case, which matters for the path
' comparison in PopulateSkinsList. Declares a skeleton Def whose only content is a name counting
' its segments, and a type converter that lists skin model files for a drop-down. MouseEventInfo
' and KeyModifierInfo record input state: which buttons a mouse event carried and where, and
' whether Alt, Ctrl and Shift are down when the object is constructed.
Option Compare Text

Imports System.CodeDom
Imports System.ComponentModel

Public Class SkeletonDefResourceStrings

    Public Const NameDisplayName As String = "strName"
    Public Const NameDescription As String = "strSkeletonName"

End Class
Friend Class SkeletonDef
    Inherits Def

    Public Sub New()

    End Sub

    Public Overrides ReadOnly Property TypeId() As Integer
        Get
            Return 14
        End Get
    End Property

    ''' <summary>
    ''' Nothing to cache: the only shown value, Name, is built on each read.
    ''' </summary>
    Public Overrides Sub GetValues()

    End Sub

    ''' <summary>
    ''' The skeleton cannot be selected; the getter always returns False and assignments are
    ''' ignored.
    ''' </summary>
    Public Overrides Property Selected() As Boolean
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Uses fixed English attribute text rather than the localizer; a skeleton with 12 segments
    ''' reads "Skeleton (12 segments)".
    ''' </summary>
    <DisplayName("Name"),
    Description("Skeleton Name")>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Skeleton (" & Skeleton_GetNumberOfSegments() & " segments)"
        End Get
    End Property


End Class

Friend Class SkinTypeConverter
    Inherits StandardValuesTypeConverter(Of String)

    ''' <summary>
    ''' Rebuilds the list on each call: first an entry made of the strNONECAPS resource text in
    ''' angle brackets, which becomes the default, then files from the working directory, then files
    ''' from the user Skins folder.
    ''' </summary>
    Protected Overrides Sub GenerateValuesList()
        m_List.Clear()
        m_List.Clear()
        m_List.Add("<" & My.Resources.strNONECAPS & ">")

        PopulateSkinsList(CurDir())
        PopulateSkinsList(g_UserFilesDir + "\Skins\")

        m_defaultItem = m_List(0)
    End Sub

    Private Sub PopulateSkinsList(ByVal dir As String)
        ' A missing folder adds nothing and raises no error.
        If IO.Directory.Exists(dir) Then
            Dim sPathPrefix As String = InsertPathSymbols(dir)
            ' With Option Compare Text this comparison ignores case, so when the folder is the
            ' working directory in any letter case, entries are bare file names; otherwise each
            ' name gets the InsertPathSymbols prefix.
            If (sPathPrefix = CurDir()) Then
                sPathPrefix = ""
            End If
            Dim folderInfo As IO.DirectoryInfo = _
               New IO.DirectoryInfo(dir)
            Dim fileArray As IO.FileInfo() = folderInfo.GetFiles()

            ' Three passes over the same array group entries by type: all .fbx, then .dae, then
            ' .obj. EndsWith with ignoreCase True and a Nothing culture uses the current culture,
            ' so "Hero.FBX" matches.
            For Each fileInfo As IO.FileInfo In fileArray
                If fileInfo.Name.EndsWith(".fbx", True, Nothing) Then
                    m_List.Add(sPathPrefix + fileInfo.Name)
                End If
            Next

            For Each fileInfo As IO.FileInfo In fileArray
                If fileInfo.Name.EndsWith(".dae", True, Nothing) Then
                    m_List.Add(sPathPrefix + fileInfo.Name)
                End If
            Next
            For Each fileInfo As IO.FileInfo In fileArray
                If fileInfo.Name.EndsWith(".obj", True, Nothing) Then
                    m_List.Add(sPathPrefix + fileInfo.Name)
                End If
            Next
        End If
    End Sub
End Class

Friend Class MouseEventInfo
    Private m_bLeft As Boolean
    Private m_bMiddle As Boolean
    Private m_bRight As Boolean
    Private m_Modifiers As KeyModifierInfo
    Private m_X As Integer
    Private m_Y As Integer

    ''' <summary>
    ''' Each button flag is a bitmask test on arg.Button: with Left and Right held together, Left
    ''' and Right are True and Middle is False. Modifier keys are not taken from the event but read
    ''' by KeyModifierInfo as they stand when this constructor runs.
    ''' </summary>
    Public Sub New(ByVal arg As System.Windows.Forms.MouseEventArgs)
        m_bLeft = ((arg.Button And System.Windows.Forms.MouseButtons.Left) = System.Windows.Forms.MouseButtons.Left)
        m_bMiddle = ((arg.Button And System.Windows.Forms.MouseButtons.Middle) = System.Windows.Forms.MouseButtons.Middle)
        m_bRight = ((arg.Button And System.Windows.Forms.MouseButtons.Right) = System.Windows.Forms.MouseButtons.Right)
        m_Modifiers = New KeyModifierInfo()

        m_X = arg.X
        m_Y = arg.Y
    End Sub

    Public ReadOnly Property Left() As Boolean
        Get
            Return m_bLeft
        End Get
    End Property

    Public ReadOnly Property Middle() As Boolean
        Get
            Return m_bMiddle
        End Get
    End Property

    Public ReadOnly Property Right() As Boolean
        Get
            Return m_bRight
        End Get
    End Property

    ''' <summary>
    ''' Only the three tracked buttons count, so an event carrying just XButton1 gives False.
    ''' </summary>
    Public ReadOnly Property HasButton() As Boolean
        Get
            Return (m_bLeft OrElse m_bMiddle) OrElse m_bRight
        End Get
    End Property

    Public ReadOnly Property Alt() As Boolean
        Get
            Return m_Modifiers.Alt
        End Get
    End Property

    Public ReadOnly Property Ctrl() As Boolean
        Get
            Return m_Modifiers.Ctrl
        End Get
    End Property

    Public ReadOnly Property Shift() As Boolean
        Get
            Return m_Modifiers.Shift
        End Get
    End Property

    Public ReadOnly Property HasModifier() As Boolean
        Get
            Return m_Modifiers.HasModifier
        End Get
    End Property

    Public Function GetFlagsForDLL() As Short
        Return m_Modifiers.GetFlagsForDLL()
    End Function

    Public ReadOnly Property X() As Integer
        Get
            Return m_X
        End Get
    End Property

    Public ReadOnly Property Y() As Integer
        Get
            Return m_Y
        End Get
    End Property

End Class

Friend Class KeyModifierInfo
    Private m_bAlt As Boolean
    Private m_bCtrl As Boolean
    Private m_bShift As Boolean

    ''' <summary>
    ''' Reads Control.ModifierKeys once per key; holding Ctrl and Shift gives Ctrl and Shift True,
    ''' Alt False and HasModifier True.
    ''' </summary>
    Public Sub New()
        m_bAlt = ((System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Alt) = System.Windows.Forms.Keys.Alt)
        m_bCtrl = ((System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Control) = System.Windows.Forms.Keys.Control)
        m_bShift = ((System.Windows.Forms.Control.ModifierKeys And System.Windows.Forms.Keys.Shift) = System.Windows.Forms.Keys.Shift)
    End Sub

    Public ReadOnly Property Alt() As Boolean
        Get
            Return m_bAlt
        End Get
    End Property

    Public ReadOnly Property Ctrl() As Boolean
        Get
            Return m_bCtrl
        End Get
    End Property

    Public ReadOnly Property Shift() As Boolean
        Get
            Return m_bShift
        End Get
    End Property

    Public ReadOnly Property HasModifier() As Boolean
        Get
            Return (m_bAlt OrElse m_bCtrl) OrElse m_bShift
        End Get
    End Property

    Public Function GetFlagsForDLL() As Short
        Return 0
    End Function

End Class
