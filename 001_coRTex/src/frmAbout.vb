' About box for the app, with a launcher for the system information tool. On load it colours the
' labels white and fills in the title, the version, the acknowledgements and a build date that
' System_GetBuildDate writes into a StringBuilder. The System Info button calls StartSysInfo,
' which asks GetKeyValue for the tool's path from two registry locations in turn, starts it with
' Shell, and shows strSysInfoUnavail on any failure. GetKeyValue opens the key read-only, reads
' the value into a fixed buffer, trims the trailing nul, converts the data by its registry type
' and closes the key.
Option Compare Text

Imports System.Text

Friend Class frmAbout
	Inherits SmartForm
	
	''' <summary>
	''' Access-mask bits for RegOpenKeyEx; KEY_READ adds query, enumerate and notify, 1 + 8 + 16 =
	''' 25 (&amp;H19).
	''' </summary>
	Private Const READ_CONTROL As Integer = &H20000
	Private Const KEY_QUERY_VALUE As Short = &H1s
	Private Const KEY_SET_VALUE As Short = &H2s
	Private Const KEY_CREATE_SUB_KEY As Short = &H4s
	Private Const KEY_ENUMERATE_SUB_KEYS As Short = &H8s
	Private Const KEY_NOTIFY As Short = &H10s
	Private Const KEY_CREATE_LINK As Short = &H20s
	Private Const KEY_ALL_ACCESS As Double = KEY_QUERY_VALUE + KEY_SET_VALUE + KEY_CREATE_SUB_KEY + KEY_ENUMERATE_SUB_KEYS + KEY_NOTIFY + KEY_CREATE_LINK + READ_CONTROL
	Private Const KEY_READ As Double = KEY_QUERY_VALUE + KEY_ENUMERATE_SUB_KEYS + KEY_NOTIFY
	''' <summary>
	''' Predefined root handle for the local machine hive, passed to GetKeyValue as KeyRoot.
	''' </summary>
	Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
	Private Const ERROR_SUCCESS As Short = 0
	''' <summary>
	''' Type codes returned through lpType; GetKeyValue's Select Case branches on these three.
	''' </summary>
	Private Const REG_SZ As Short = 1 ' Unicode nul terminated string
	Private Const REG_EXPAND_SZ As Short = 2 ' Unicode nul terminated string
	Private Const REG_DWORD As Short = 4 ' 32-bit number

	''' <summary>
	''' The first pair names a value that holds the tool's folder, and the second pair names a value
	''' that holds a full executable path, which StartSysInfo tries first.
	''' </summary>
	Const gREGKEYSYSINFOLOC As String = "SOFTWARE\Microsoft\Shared Tools Location"
	Const gREGVALSYSINFOLOC As String = "MSINFO"
	Const gREGKEYSYSINFO As String = "SOFTWARE\Microsoft\Shared Tools\MSINFO"
	Const gREGVALSYSINFO As String = "PATH"


	'=========================================================================
	'= API Declarations:
	'=========================================================================
	' registry functions

	Private Declare Function RegOpenKeyEx Lib "advapi32" Alias "RegOpenKeyExA"  (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
	''' <summary>
	''' lpcbData goes in as the buffer size and comes back as the number of bytes stored.
	''' </summary>
	Private Declare Function RegQueryValueEx Lib "advapi32" Alias "RegQueryValueExA"  (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
	Private Declare Function RegCloseKey Lib "advapi32" (ByVal hKey As Integer) As Integer

Private Sub cmdSysInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSysInfo.Click
	'---------------------------------------------------------------------------------------
	' Procedure : cmdSysInfo_Click
	' Date      : 8/15/2017
	' Purpose   : System Information Startup menu option Click
	'---------------------------------------------------------------------------------------

	Call StartSysInfo()
End Sub

Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
	'---------------------------------------------------------------------------------------
	' Procedure : cmdOK_Click
	' Date      : 8/15/2017
	' Purpose   : Close the form
	'---------------------------------------------------------------------------------------

	Me.Close()
End Sub

Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
	'---------------------------------------------------------------------------------------
	' Procedure : Form_Load
	' Date      : 8/15/2017
	' Purpose   : Initialize form
	'---------------------------------------------------------------------------------------
	Dim sSystem As StringBuilder = New StringBuilder(256)
	Dim sDate As String
	Dim sAdditionalThanks As String

	lblTitle.ForeColor = System.Drawing.Color.White
	lblDate.ForeColor = System.Drawing.Color.White
	lblDisclaimer.ForeColor = System.Drawing.Color.White
	lblAdditionalThanks.ForeColor = System.Drawing.Color.White
	ThanksLabel.ForeColor = System.Drawing.Color.White
	lblVersion.ForeColor = System.Drawing.Color.White

	Call EVaRT_dll_Declarations.System_GetBuildDate(sSystem)
	Me.Text = My.Resources.strAboutCortex
	lblDate.Text = My.Resources.strBuiltOn + " " + sSystem.ToString()
	lblVersion.Text = My.Resources.strVersion & " " & My.Application.Info.Version.ToString()
	' The 64-bit suffix is fixed text, not detected at run time.
	lblVersion.Text += " 64-bit"
	lblTitle.Text = My.Resources.strCortex

	sDate = My.Resources.strSpecialThanks & vbNewLine & My.Resources.strWhoHaveMade
	ThanksLabel.Text = sDate


	' Fixed acknowledgement entries, one per line; the assignment below puts a heading line in
	' front.
	sAdditionalThanks = "Alex Carter, Example Medical Institute" & Environment.NewLine &
					"Jamie Doe, Sample College" & Environment.NewLine &
					"Robin Roe, Demo Institute" & Environment.NewLine &
					"Casey Moe and Taylor Poe, Example State College" & Environment.NewLine &
					"Morgan Lee, Example Game Studio" & Environment.NewLine &
					"Riley Fox, Placeholder College" & Environment.NewLine &
					"Sam Kim, Example Clinic" & Environment.NewLine &
					"Pat Quinn, Sampletown Academy" & Environment.NewLine &
					"Lee Park And Jo Wells, Sample Labs" & Environment.NewLine &
					"And all of our Cortex 9.0 Beta Testers. "

	lblAdditionalThanks.Text = "An Additional thanks to:" & Environment.NewLine & sAdditionalThanks


End Sub

	Public Sub StartSysInfo()
		'---------------------------------------------------------------------------------------
		' Procedure : StartSysInfo
		' Purpose   : Code from Microsoft
		'---------------------------------------------------------------------------------------
		On Error GoTo SysInfoErr

		Dim sKey As String = Nothing
		' A path read here goes straight to Shell without an existence check.
		If Not GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFO, gREGVALSYSINFO, sKey) Then
			If GetKeyValue(HKEY_LOCAL_MACHINE, gREGKEYSYSINFOLOC, gREGVALSYSINFOLOC, sKey) Then
				' Dir returns "" when the file is absent, so the folder is used only if the
				' executable exists there.
				If Dir(sKey + "\MSINFO32.EXE") <> "" Then
					sKey = sKey + "\MSINFO32.EXE"
				Else
					GoTo SysInfoErr
				End If
			Else
				GoTo SysInfoErr
			End If
		End If

		' A failed launch also jumps to SysInfoErr through On Error.
		Shell(sKey, AppWinStyle.NormalFocus)
		' Stops the success path from falling through into the message.
		Exit Sub
SysInfoErr:
		MsgBox(My.Resources.strSysInfoUnavail)
	End Sub

	''' <summary>
	''' All parameters are ByRef, but only KeyVal is written. Returns True whenever the value is
	''' read; for a type other than the three handled, KeyVal keeps its incoming value.
	''' </summary>
	Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, ByRef SubKeyRef As String, ByRef KeyVal As String) As Boolean
		'---------------------------------------------------------------------------------------
		' Procedure : GetKeyValue
		' Purpose   : Code from Microsoft
		'---------------------------------------------------------------------------------------
		Dim i As Integer
		'Loop Counter
		Dim rc As Integer
		'Return Code
		Dim hKey As Integer
		'Handle To An Open Registry Key
		Dim KeyValType As Integer
		Dim tmpVal As String
		Dim KeyValSize As Integer
		'Size Of Key Value

		rc = RegOpenKeyEx(KeyRoot, KeyName, 0, KEY_READ, hKey)
		If rc Then GoTo GetKeyError


		' Buffer of 1024 nul characters; KeyValSize tells the API that capacity and receives the
		' data length.
		tmpVal = New String(Chr(0), 1024)
		KeyValSize = 1024

		rc = RegQueryValueEx(hKey, SubKeyRef, 0, KeyValType, tmpVal, KeyValSize)
		If rc Then GoTo GetKeyError
		' For strings the length includes the terminator: "C:\x" comes back as 5, character 5 is
		' nul, and Left keeps 4.
		If Asc(Mid(tmpVal, KeyValSize, 1)) = 0 Then
			tmpVal = Strings.Left(tmpVal, KeyValSize - 1)
		Else
			tmpVal = Strings.Left(tmpVal, KeyValSize)
		End If

		Select Case KeyValType
			Case REG_SZ
				KeyVal = tmpVal
			Case REG_DWORD
				' Reads the bytes from last to first, appending each as hex without zero padding;
				' bytes 1 then 2 give "21", so KeyVal becomes "&h21".
				For i = Len(tmpVal) To 1 Step -1
					KeyVal = KeyVal + Hex(Asc(Mid(tmpVal, i, 1)))
				Next i
				KeyVal = String.Format("&h" + KeyVal)
			Case REG_EXPAND_SZ
				' Replaces %NAME% references with environment values.
				KeyVal = Environment.ExpandEnvironmentVariables(tmpVal)
		End Select
		GetKeyValue = True
		rc = RegCloseKey(hKey)
		Exit Function

GetKeyError:
		' Clearing KeyVal means callers see "" whenever False is returned.
		KeyVal = ""
		GetKeyValue = False
		rc = RegCloseKey(hKey)
	End Function

End Class
