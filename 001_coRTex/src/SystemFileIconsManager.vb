' Maps a file path, or a folder, to an index into two shared ImageLists, one of small and one of
' large shell icons. GetIconIndex asks shell32's SHGetFileInfo for both icons, passing
' SHGFI_USEFILEATTRIBUTES so the icon is chosen by name and attributes rather than by reading the
' path. Icons are cached by the small icon's system image list index. The first time a key
' appears, AddIconToList appends one icon to each list and records its position, which keeps both
' lists and the dictionary in step. All state is Shared, so every caller fills and reads the same
' lists. Those callers bind the lists returned by GetSmallImageList and GetLargeImageList to their
' controls.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices 'unmanaged code interaction services - importing Win32 dlls
Imports System.Windows.Forms
Imports System.Drawing


Friend Class SystemFileIconsManager
	''' <summary>
	''' Field order and the fixed string lengths of 260 and 80 characters must match the shell's
	''' native structure, because Marshal.SizeOf of this layout is passed as cbSizeFileInfo.
	''' </summary>
	Private Structure SHFILEINFO
		Public hIcon As IntPtr  ' icon
		Public iIcon As IntPtr  ' index in system image list
		Public dwAttributes As UInteger
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
	End Structure

	''' <summary>
	''' These flags are combined with Or into uFlags. SHGFI_LARGEICON is 0, so Or-ing it changes
	''' nothing and the large icon is what the shell returns by default.
	''' </summary>
	Private Const SHGFI_ICON As UInteger = &H100UI
	Private Const SHGFI_DISPLAYNAME As UInteger = &H200UI
	Private Const SHGFI_TYPENAME As UInteger = &H400UI
	Private Const SHGFI_ATTRIBUTES As UInteger = &H800UI
	Private Const SHGFI_ICONLOCATION As UInteger = &H1000UI
	Private Const SHGFI_EXETYPE As UInteger = &H2000UI
	Private Const SHGFI_SYSICONINDEX As UInteger = &H4000UI
	Private Const SHGFI_LINKOVERLAY As UInteger = &H8000UI
	Private Const SHGFI_SELECTED As UInteger = &H10000UI
	Private Const SHGFI_ATTR_SPECIFIED As UInteger = &H20000UI
	Private Const SHGFI_LARGEICON As UInteger = &H0UI
	Private Const SHGFI_SMALLICON As UInteger = &H1UI
	Private Const SHGFI_OPENICON As UInteger = &H2UI
	Private Const SHGFI_SHELLICONSIZE As UInteger = &H4UI
	Private Const SHGFI_PIDL As UInteger = &H8UI
	Private Const SHGFI_USEFILEATTRIBUTES As UInteger = &H10UI
	Private Const SHGFI_ADDOVERLAYS As UInteger = &H20UI
	Private Const SHGFI_OVERLAYINDEX As UInteger = &H40UI

	''' <summary>
	''' Used together with SHGFI_USEFILEATTRIBUTES, these attributes decide whether the shell
	''' returns the folder icon or the icon for the file's extension.
	''' </summary>
	Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
	Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10

	'Description:
	'The SHGetFileInfo API provides an easy way to get handles
	'to the small or large icon that Windows displays for
	'files and folders.

	'The function can also return the icon index in the system image
	'list or the user-friendly name of the file type. Specify which
	'you want with the uFlags parameter.

	Private Declare Ansi Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, _
																   ByVal dwFileAttributes As UInteger, _
															ByRef psfi As SHFILEINFO, _
															ByVal cbSizeFileInfo As UInteger, _
															ByVal uFlags As UInteger) As IntPtr

	Private Declare Function DestroyIcon Lib "User32.dll" (ByVal hIcon As IntPtr) As Boolean


	Const DESKTOP As Integer = 0
	Const INTERNET As Integer = 1
	Const PROGRAMS As Integer = 2
	Const CONTROLS As Integer = 3
	Const PRINTERS As Integer = 4
	Const PERSONAL As Integer = 5
	Const FAVORITES As Integer = 6
	Const STARTUP As Integer = 7
	Const RECENT As Integer = 8
	Const SENDTO As Integer = 9
	Const BITBUCKET As Integer = 10
	Const STARTMENU As Integer = 11
	Const MYDOCUMENTS As Integer = 12
	Const MYMUSIC As Integer = 13
	Const MYVIDEO As Integer = 14
	Const DESKTOPDIRECTORY As Integer = 16
	Const DRIVES As Integer = 17
	Const NETWORK As Integer = 18
	Const NETHOOD As Integer = 19
	Const FONTS As Integer = 20
	Const TEMPLATES As Integer = 21
	Const COMMON_STARTMENU As Integer = 22
	Const COMMON_PROGRAMS As Integer = 23
	Const COMMON_STARTUP As Integer = 24
	Const COMMON_DESKTOPDIRECTORY As Integer = 25
	Const APPDATA As Integer = 26
	Const PRINTHOOD As Integer = 27
	Const LOCAL_APPDATA As Integer = 28
	Const ALTSTARTUP As Integer = 29
	Const COMMON_ALTSTARTUP As Integer = 30
	Const COMMON_FAVORITES As Integer = 31
	Const INTERNET_CACHE As Integer = 32
	Const COOKIES As Integer = 33
	Const HISTORY As Integer = 34
	Const COMMON_APPDATA As Integer = 35
	Const WINDOWS As Integer = 36
	Const SYSTEM As Integer = 37
	Const PROGRAM_FILES As Integer = 38
	Const MYPICTURES As Integer = 39
	Const PROFILE As Integer = 40
	Const SYSTEMX86 As Integer = 41
	Const PROGRAM_FILESX86 As Integer = 42
	Const PROGRAM_FILES_COMMON As Integer = 43
	Const PROGRAM_FILES_COMMONX86 As Integer = 44
	Const COMMON_TEMPLATES As Integer = 45
	Const COMMON_DOCUMENTS As Integer = 46
	Const COMMON_ADMINTOOLS As Integer = 47
	Const ADMINTOOLS As Integer = 48
	Const CONNECTIONS As Integer = 49
	Const COMMON_MUSIC As Integer = 53
	Const COMMON_PICTURES As Integer = 54
	Const COMMON_VIDEO As Integer = 55
	Const RESOURCES As Integer = 56
	Const RESOURCES_LOCALIZED As Integer = 57
	Const COMMON_OEM_LINKS As Integer = 58
	Const CDBURN_AREA As Integer = 59
	Const COMPUTERSNEARME As Integer = 61

	Const FLAG_PER_USER_INIT As Integer = &H800
	Const FLAG_NO_ALIAS As Integer = &H1000
	Const FLAG_DONT_VERIFY As Integer = &H4000
	Const FLAG_CREATE As Integer = &H8000
	Const FLAG_MASK As Integer = &HFF00

	Private Shared m_SmallImageList As New ImageList()
	Private Shared m_LargeImageList As New ImageList()
	''' <summary>
	''' Maps a system image list index, taken from the small icon call, to the position of that icon
	''' in both ImageLists.
	''' </summary>
	Private Shared m_IconToIndex As New Dictionary(Of IntPtr, Integer)()

	'Returns ImageList Index of an icon that represents type of file specified.
	Public Shared Function GetIconIndex(ByVal strPath As String, ByVal bIsFolder As Boolean) As Integer
		Dim smallInfo As New SHFILEINFO()
		Dim largeInfo As New SHFILEINFO()
		Dim cbFileInfo As UInteger = CUInt(Marshal.SizeOf(smallInfo))
		Dim uFlags As UInteger = SHGFI_ICON Or SHGFI_USEFILEATTRIBUTES
		' IIf returns Object, so CUInt converts the chosen attribute back to an unsigned value.
		Dim fileAttributes As UInteger = CUInt(IIf(bIsFolder, FILE_ATTRIBUTE_DIRECTORY, FILE_ATTRIBUTE_NORMAL))

		' Two separate calls are needed because a single call returns only one icon size. The
		' returned values are not checked.
		Dim smallRetVal As IntPtr = SHGetFileInfo(strPath, fileAttributes, smallInfo, cbFileInfo, uFlags Or SHGFI_SMALLICON)
		Dim largeRetVal As IntPtr = SHGetFileInfo(strPath, fileAttributes, largeInfo, cbFileInfo, uFlags Or SHGFI_LARGEICON)

		' Only the small call's iIcon forms the key. Two paths with the same system icon share one
		' entry even if their large icons differ.
		Dim key As IntPtr = GetIconKey(smallInfo, largeInfo)

		' A new icon is added only for a key seen for the first time. Repeated lookups reuse the
		' stored index.
		If Not m_IconToIndex.ContainsKey(key) Then
			AddIconToList(smallInfo, largeInfo)
		End If

		' Both icon handles are released on every call, whether or not the icons were just added
		' to the lists.
		DestroyIcon(smallInfo.hIcon)
		DestroyIcon(largeInfo.hIcon)

		' The key is present here, because it either existed before or was just added.
		Return m_IconToIndex(key)
	End Function

	'Returns an image list that holds small icons of file type.
	Public Shared Function GetSmallImageList() As ImageList
		' The colour depth is set each time the list is requested, before it is handed to a
		' control.
		m_SmallImageList.ColorDepth = ColorDepth.Depth32Bit
		Return m_SmallImageList
	End Function

	'Returns an image list that holds large icons of file type.
	Public Shared Function GetLargeImageList() As ImageList
		m_LargeImageList.ColorDepth = ColorDepth.Depth32Bit
		Return m_LargeImageList
	End Function

	Private Shared Function AddIconToList(ByVal smallInfo As SHFILEINFO, ByVal largeInfo As SHFILEINFO) As Integer
		' The next index equals the current key count, so entries receive 0, 1, 2 and so on. This
		' matches the positions at which the icons are appended to both lists in the lines below.
		Dim index As Integer = m_IconToIndex.Keys.Count
		' Icon.FromHandle wraps the shell's handles, which GetIconIndex later passes to
		' DestroyIcon.
		Dim imageSmall As Icon = Icon.FromHandle(smallInfo.hIcon)
		Dim imageLarge As Icon = Icon.FromHandle(largeInfo.hIcon)

		m_SmallImageList.Images.Add(imageSmall)
		m_LargeImageList.Images.Add(imageLarge)
		m_IconToIndex.Add(GetIconKey(smallInfo, largeInfo), index)

		Return index
	End Function

	''' <summary>
	''' The largeInfo parameter is ignored, so the key depends only on the small icon's index.
	''' </summary>
	Private Shared Function GetIconKey(ByVal smallInfo As SHFILEINFO, ByVal largeInfo As SHFILEINFO) As IntPtr
		Return smallInfo.iIcon
	End Function
End Class
