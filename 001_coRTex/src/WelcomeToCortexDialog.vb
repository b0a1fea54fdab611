' A welcome dialog that loads an online news page in its embedded browser and uses a date tag in
' that page to decide whether to show itself at startup. StartHttpQuery starts a worker thread
' that only posts the navigation to the UI thread. When the page arrives, the Navigated handler
' compares its date with the one saved in the settings, clears the don't-show option when the page
' is newer, and shows the form. A mutex guards the thread handle between StopHttpQuery and that
' handler.
Partial Class WelcomeToCortexDialog
	Inherits SmartForm

#Region "Member data and methods"

	Private m_PingURL As String = "www.news.example"
	Private m_OnlineURL As String = "http://www.news.example/html/news/latest.html"
	Private m_WelcomeDate As String = "" ' when to stop displaying dialog?
	Private m_PingSuccess As Boolean = False
	Private m_ThreadHandle As System.Threading.Thread
	Private m_ThreadLock As New Threading.Mutex
	Private m_bReadAlready As Boolean = False
	Private m_nTimesNavigated As Integer = 0

	Public Sub New()
		MyBase.New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Public Sub StartHttpQuery()
		' The worker thread hands navigation to the UI thread. Both ignore any exception.
		m_ThreadHandle = New Threading.Thread(AddressOf ShowThreadFunc)
		m_ThreadHandle.Start()
	End Sub

	Public Sub StopHttpQuery()
		Try
			m_ThreadLock.WaitOne()
			If Not m_ThreadHandle Is Nothing Then
				m_ThreadHandle.Abort()
				m_ThreadHandle.Join()
				m_ThreadHandle = Nothing
			End If
		Catch ex As Exception
		Finally
			m_ThreadLock.ReleaseMutex()
		End Try
	End Sub

	Private Sub ShowThreadFunc()
		Try
			HTMLBrowser.BeginInvoke(New MethodInvoker(AddressOf NavigateOnlineURL))
		Catch ex As Exception

		End Try
	End Sub

	Private Sub NavigateOnlineURL()
		Try
			HTMLBrowser.Navigate(New Uri(m_OnlineURL))
		Catch ex As Exception

		End Try
	End Sub


	'----------- ReadExtras / WriteExtras io
	Protected Overrides Sub ReadExtras(ByVal reader As ConfigFileReader)
		' Settings are read only the first time, so later reloads do not overwrite the checkbox or
		' the date.
		If Not m_bReadAlready Then
			m_bReadAlready = True
			Me.DontShowAtStartup = reader.ReadValue("DontShow", False)
			m_WelcomeDate = reader.ReadValue("WelcomeDate", "")
		End If
	End Sub

	Protected Overrides Sub WriteExtras(ByVal writer As ConfigFileWriter)
		writer.WriteValue("DontShow", OptionDontShow.Checked)
		writer.WriteValue("WelcomeDate", m_WelcomeDate)
	End Sub

	Public Property DontShowAtStartup() As Boolean
		Get
			Return OptionDontShow.Checked
		End Get
		Set(ByVal Value As Boolean)
			OptionDontShow.Checked = Value
		End Set
	End Property

	Private Sub HTMLBrowser_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles HTMLBrowser.Navigated
		m_ThreadLock.WaitOne()
		Try
			Dim docTitle As String = HTMLBrowser.Document.Title
			If docTitle.Length = 0 Then
				m_ThreadLock.ReleaseMutex()
				Return
			End If
			' The first two navigations that have a title also force a full reload.
			If m_nTimesNavigated < 2 Then
				Me.HTMLBrowser.Refresh(WebBrowserRefreshOption.Completely)
			End If
			m_nTimesNavigated += 1

			Dim eleDate As HtmlElement = Nothing
			' The page marks its date with a MACDate element, matched without regard to case; the
			' first such element wins.
			For Each ele As HtmlElement In HTMLBrowser.Document.All
				If String.Compare(ele.TagName, "MACDate", True) = 0 Then
					eleDate = ele
					Exit For
				End If
			Next
			If Not eleDate Is Nothing Then
				Dim strDate As String = eleDate.GetAttribute("date")
				Dim newDate As DateTime = DateTime.MinValue
				If DateTime.TryParse(strDate, newDate) Then
					Dim bAutoPopup As Boolean = False
					' With no saved date, the dialog pops up; otherwise it pops up only when the
					' page date is strictly later than the saved one.
					If m_WelcomeDate.Length = 0 Then
						bAutoPopup = True
					Else
						Dim currDate As DateTime = DateTime.Parse(Me.m_WelcomeDate)
						If DateTime.Compare(newDate, currDate) > 0 Then
							bAutoPopup = True
						End If
					End If
					If bAutoPopup Then
						Me.DontShowAtStartup = False
					End If
					' Kept even when not newer, so the config file holds the last date seen.
					m_WelcomeDate = strDate
				End If
			End If
		Catch ex As Exception

		End Try

		If Not DontShowAtStartup Then
			Me.Show(MainForm)
		End If

		If Not m_ThreadHandle Is Nothing Then
			m_ThreadHandle.Join()
			m_ThreadHandle = Nothing
		End If
		m_ThreadLock.ReleaseMutex()
	End Sub

#End Region

End Class
