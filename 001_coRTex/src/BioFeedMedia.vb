' Declares the entry points of the native BioFeedMedia.dll so managed code can create, find,
' configure, play and stop sounds through it. Sounds are found by name or index, or created from a
' name and file, and each lookup returns an opaque IntPtr handle. Every per-sound call takes that
' handle. Deletion and the default volume work by name or globally rather than by handle. All
' calls use the Cdecl convention, and string arguments go to native code with the default ANSI
' marshaling because no CharSet is given.
Imports System.Runtime.InteropServices

''' <summary>
''' Pairs a display string with an arbitrary object payload of any type.
''' </summary>
Structure AudioListItem
    Public sName As String
    Public Tag As Object
End Structure

Module BioFeedMedia_Dll_Declarations

    ''' <summary>
    ''' Together with BioFeedMedia_GetSoundByIndex this lets callers enumerate the sounds the
    ''' library currently holds without knowing their names.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetNumberOfSounds", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetNumberOfSounds() As Integer
    End Function
    ''' <summary>
    ''' The returned IntPtr is the handle that the Play, Set, Get, Stop and other per-sound
    ''' functions below expect. Keep it as an IntPtr so it stays pointer-sized on both 32- and
    ''' 64-bit processes.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetSoundByName", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetSoundByName(ByVal Name As String) As IntPtr 'cliSound Handles
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetSoundByIndex", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetSoundByIndex(ByVal Index As Integer) As IntPtr 'cliSound Handle
    End Function
    ''' <summary>
    ''' Creates a sound from a name and a file path and returns its handle, which can be used
    ''' directly without a further lookup.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_MakeSound", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_MakeSound(ByVal Name As String, ByVal File As String) As IntPtr 'cliSound Handle
    End Function
    ''' <summary>
    ''' Deletion takes the sound's name rather than its handle, so code that only holds a handle
    ''' needs the name too, for example via BioFeedMedia_GetName.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_DeleteSound", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_DeleteSound(ByVal Name As String)
    End Sub
    ''' <summary>
    ''' The default volume is global and takes no handle, unlike the per-sound volume, base volume
    ''' and pitch setters below.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetDefaultVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetDefaultVolume(ByVal DefaultVolume As Single)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetDefaultVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetDefaultVolume() As Single
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_Play", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_Play(ByVal Handle As IntPtr)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetVolume(ByVal Handle As IntPtr, ByVal fVolume As Single)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetVolume(ByVal Handle As IntPtr) As Single
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetPitch", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetPitch(ByVal Handle As IntPtr, ByVal fPitch As Single)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetPitch", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetPitch(ByVal Handle As IntPtr) As Single
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetBaseVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetBaseVolume(ByVal Handle As IntPtr, ByVal fVolume As Single)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetBaseVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetBaseVolume(ByVal Handle As IntPtr) As Single
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetBasePitch", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetBasePitch(ByVal Handle As IntPtr, ByVal fPitch As Single)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetBasePitch", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetBasePitch(ByVal Handle As IntPtr) As Single
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_AdjustVolume", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_AdjustVolume(ByVal Handle As IntPtr)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_AdjustPitch", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_AdjustPitch(ByVal Handle As IntPtr)
    End Sub
    ''' <summary>
    ''' A fixed repeat count is set through BioFeedMedia_SetRepeats, while endless looping has its
    ''' own call with no count argument.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetRepeats", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetRepeats(ByVal Handle As IntPtr, ByVal nRepeats As Integer)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetRepeats", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetRepeats(ByVal Handle As IntPtr) As Integer
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetInfiniteRepeat", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetInfiniteRepeat(ByVal Handle As IntPtr)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_SetName", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_SetName(ByVal Handle As IntPtr, ByVal sName As String)
    End Sub
    ''' <summary>
    ''' The caller supplies a StringBuilder for the native code to write into. Its capacity should
    ''' be at least MaxChars so the native side cannot write past the buffer. The same pattern
    ''' applies to BioFeedMedia_GetFileName.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetName", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetName(ByVal Handle As IntPtr, ByVal Name As Text.StringBuilder, ByVal MaxChars As Integer) As Integer
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_GetFileName", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_GetFileName(ByVal Handle As IntPtr, ByVal FileName As Text.StringBuilder, ByVal MaxChars As Integer) As Integer
    End Function
    ''' <summary>
    ''' Declared as Integer so the native int is read as-is without Boolean marshaling. The trailing
    ''' note marks it as a truth value, so callers test it against zero.
    ''' </summary>
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_IsPlaying", CallingConvention:=CallingConvention.Cdecl)>
    Public Function BioFeedMedia_IsPlaying(ByVal Handle As IntPtr) As Integer 'Boolean
    End Function
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_Stop", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_Stop(ByVal Handle As IntPtr)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_Abort", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_Abort(ByVal Handle As IntPtr)
    End Sub
    <DllImport("BioFeedMedia.dll", EntryPoint:="BioFeedMedia_Restart", CallingConvention:=CallingConvention.Cdecl)>
    Public Sub BioFeedMedia_Restart(ByVal Handle As IntPtr)
    End Sub

End Module
