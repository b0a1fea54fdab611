' Discovers plugin types in DLLs under a folder tree, creates and destroys their UserControl
' instances, and relays messages between the host and those instances. LoadPlugins fills
' listTypes; the host then looks types up by name and passes them to CreatePlugin, which records
' each instance in listPlugins and wires it to the EventToPlugins and EventToHost events. The
' lookup helpers and the name generator all search listPlugins, so an instance is only reachable
' once CreatePlugin has added it. Per-name live and post-analysis flags are kept in two hashtables
' and are independent of whether a plugin is loaded.
Option Compare Text

Imports System.IO
Imports System.Reflection
Imports MACTypes

Friend Class cPluginManager

    'Public variables
    Public listTypes As ArrayList
    Public listPlugins As List(Of cPlugin)

    'Private variables
    Private pluginEnabledForLive As Hashtable
    Private pluginEnabledForPost As Hashtable

    'Constructor
    Public Sub New()

        ' Types found by LoadPlugins accumulate here across calls, so loading the same folder
        ' twice lists its types twice.
        Me.listTypes = New ArrayList
        Me.listPlugins = New List(Of cPlugin)

        pluginEnabledForLive = New Hashtable
        pluginEnabledForPost = New Hashtable

    End Sub

    ' These are the events that this library declares:
    Public Event EventToPlugins(ByVal objSender As Object, ByVal e As PluginMessageEventArgs) 'Will broadcast this event to all plugins
    Public Event EventToHost(ByVal plugin As cPlugin, ByVal e As PluginMessageEventArgs) 'Will broadcast this event to all hosts

    'Main event handler
    Public Sub LoadPlugins(ByRef strLocation As String)

        'Get out if not found
        If Directory.Exists(strLocation) = False Then Return

        ' Files in this folder are handled before its subfolders, giving a depth-first walk of the
        ' tree.
        Dim pluginFiles As String() = Directory.GetFiles(strLocation)
        For Each plugin As String In pluginFiles
            Dim pluginFileInfo As FileInfo = New FileInfo(plugin)

            ' The extension check ignores case, so a file ending in ".DLL" is also loaded.
            If pluginFileInfo.Extension.Equals(".dll", StringComparison.OrdinalIgnoreCase) Then
                Try
                    ' Under Option Compare Text this comparison ignores case, so this one file
                    ' name is refused with a message in any casing and its assembly is never
                    ' loaded.
                    If pluginFileInfo.Name = "CamTrack2.dll" Then
                        MyError("The CamTrack2 plugin is no longer supported. Contact Contoso sales to get the CamTrack3 plugin.")
                        Continue For
                    End If

                    Dim pluginAssembly As Assembly = Assembly.LoadFrom(plugin)
                    ' GetTypes throws ReflectionTypeLoadException before returning if any type
                    ' fails to load, so no type from that assembly is added.
                    For Each t As [Type] In pluginAssembly.GetTypes
                        If t.IsPublic Then
                            If Not t.IsAbstract Then
                                If IsPluginType(t) Then
                                    listTypes.Add(t)
                                End If
                            End If
                        End If
                    Next
                Catch ex As ReflectionTypeLoadException
                    ' One message box is shown for each loader exception, so a badly broken
                    ' assembly can raise several.
                    For Each tlex As Exception In ex.LoaderExceptions
                        MyError("The following exception was encountered while loading the plugin " & plugin & ": " & tlex.Message)
                    Next
                Catch ex As BadImageFormatException

                Catch ex As Exception
                    ' A DLL that is not a .NET assembly raises BadImageFormatException, which the
                    ' empty handler above skips without a message; any other failure ends up here.
                    MyError("The following exception was encountered while loading plugins: " & ex.Message)
                End Try

            End If

        Next

        ' Load any subdirectories
        For Each strSubdirectory As String In Directory.GetDirectories(strLocation)
            LoadPlugins(strSubdirectory)
        Next

    End Sub

    Public Sub UnloadPlugins()

    End Sub

    Public Function CreatePlugin(ByVal t As System.Type, ByRef objContainer As Object) As cPlugin

        Try

            Dim objRtrn As cPlugin = Nothing

            ' Make sure we don't create more than one instance of singleton panes: these are essentially standalone static forms
            If GetType(ISingletonPane).IsAssignableFrom(t) Then
                ' The first instance of a type is named after the type itself, so a lookup by type
                ' name finds an existing singleton.
                objRtrn = GetPluginByName(t.Name)
            End If

            Dim blnReused As Boolean = objRtrn IsNot Nothing

            If objRtrn Is Nothing Then
                objRtrn = New cPlugin
                ' The type must derive from UserControl and have a parameterless constructor;
                ' otherwise the exception is reported below and Nothing is returned.
                objRtrn.Instance = CType(Activator.CreateInstance(t), System.Windows.Forms.UserControl)
                objRtrn.Name = GenerateUniqueName(objRtrn.Instance)
            End If

            ' The interface checks run in this order, so a type implementing more than one is
            ' placed by the first match.
            If GetType(IButton).IsAssignableFrom(t) Then
                ' Add control as a button
                objContainer.Controls.Add(objRtrn.Instance)

            ElseIf GetType(IPanel).IsAssignableFrom(t) Then
                ' Do nothing: we handle these in the respective place/caller

            ElseIf GetType(IPane).IsAssignableFrom(t) Then
                ' Add control as a pane

                Dim objPanel As Panel = objContainer
                objPanel.Controls.Add(objRtrn.Instance)

                Dim p As IPane
                p = objRtrn.Instance

            End If

            ' Every created type must also implement IBase; otherwise this conversion throws and
            ' the plugin is not returned.
            Dim b As IBase = objRtrn.Instance
            ' A reused singleton already has its host handler, so it is only added once, but it
            ' subscribes to EventToPlugins again on each reuse, matching the one removal per
            ' DestroyPlugin call.
            If Not blnReused Then AddHandler b.SendMessageToHost, AddressOf PluginEvent_SendMessageToHost
            AddHandler EventToPlugins, AddressOf b.ReceiveMessageFromHost

            If Not blnReused Then listPlugins.Add(objRtrn)
            objRtrn.Instance.Visible = False
            objRtrn.Instance.Dock = DockStyle.Fill

            Return objRtrn

        Catch ex As Exception
            MyError("The following exception was encountered while creating " & t.Name & ": " & ex.Message)
            Return Nothing
        End Try

    End Function

    Public Function DestroyPlugin(ByRef objPlugin As cPlugin) As Boolean

        If IsNothing(objPlugin) Then Return False

        Try

            ' Singleton panes stay in listPlugins and are not disposed, so a later CreatePlugin
            ' call for the same type reuses that instance.
            Dim blnSingletonPlugin As Boolean = GetType(ISingletonPane).IsAssignableFrom(objPlugin.Instance.GetType)

            'Remove the plugin
            Dim b As IBase = objPlugin.Instance
            RemoveHandler EventToPlugins, AddressOf b.ReceiveMessageFromHost

            'Remove it
            If Not blnSingletonPlugin Then listPlugins.Remove(objPlugin)

            'Dispose it
            If Not blnSingletonPlugin Then objPlugin.Instance.Dispose()

            Return True

        Catch ex As Exception
            MyError("The following exception was encountered while destroying " & objPlugin.Name & ": " & ex.Message)
            Return False
        End Try

    End Function

    Private Function IsPluginType(ByVal t As Type) As Boolean
        If GetType(IPanel).IsAssignableFrom(t) Or GetType(IPane).IsAssignableFrom(t) Or GetType(IButton).IsAssignableFrom(t) Or GetType(ISkyCommand).IsAssignableFrom(t) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub AfterMessageCompletesCallback(ByVal ar As IAsyncResult)
        Try
            ' The delegate that was started is recovered from the async result so EndInvoke can be
            ' called on it, which rethrows any exception raised inside the plugin.
            Dim d As ReceiveMessageFromHostDelegate = CType(CType(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, ReceiveMessageFromHostDelegate)
            d.EndInvoke(ar)
        Catch ex As Exception
            MyError("The following exception was encountered while sending a message to a plugin: " & ex.Message)
        End Try
    End Sub

    Public Sub SendMessageToPlugins(ByVal evMessage As PluginMessageEventArgs, Optional ByRef objPlugin As cPlugin = Nothing)

        Try
            ' A single target gets the message asynchronously on a thread-pool thread and this
            ' call returns at once; failures are reported by AfterMessageCompletesCallback.
            If objPlugin IsNot Nothing Then

                ' MESSAGE TO SINGLE

                'Here we have to create the delegate instead of calling the base method, because were calling it outside the context of this instance
                Dim b As IBase = objPlugin.Instance
                Dim d As ReceiveMessageFromHostDelegate
                d = AddressOf b.ReceiveMessageFromHost

                ' Create the callback that will get called when the method finishes
                Dim cb As New AsyncCallback(AddressOf AfterMessageCompletesCallback)

                ' State object passed along with the call
                Dim objState As Object = New Object

                Dim obj As IAsyncResult = d.BeginInvoke(Me, evMessage, cb, objState)

            Else

                ' MESSAGE TO ALL

                Dim blnSentAsync As Boolean = True

                ' Broadcasting calls each subscribed plugin in turn on the calling thread; an
                ' exception in one handler stops the remaining ones and is reported by the catch
                ' below.
                RaiseEvent EventToPlugins(Me, evMessage)

            End If

        Catch ex As Exception
            MyError("The following exception was encountered while sending a message to a plugin: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Convenience overload that wraps the two strings in PluginMessageEventArgs and follows the
    ''' same single-or-all routing.
    ''' </summary>
    Public Sub SendMessageToPlugins(ByRef strMessage As String, ByRef strData As String, Optional ByRef objPlugin As cPlugin = Nothing)
        SendMessageToPlugins(New PluginMessageEventArgs(strMessage, strData), objPlugin)
    End Sub

    Private Sub PluginEvent_SendMessageToHost(ByVal objSender As Object, ByVal e As PluginMessageEventArgs)

        ' Messages are forwarded only when the sender is an instance held in listPlugins; messages
        ' from unknown senders are dropped.
        Dim objPlugin As cPlugin = GetPluginByInstance(objSender)
        If objPlugin IsNot Nothing Then
            RaiseEvent EventToHost(objPlugin, e)
        End If

    End Sub

    Public Function GetPluginByPaneIndex(ByRef iIndex As Short) As cPlugin

        ' Returns the first listed plugin whose control sits directly in the pane at that index.
        For Each plugin As cPlugin In listPlugins

            If TypeOf (plugin.Instance) Is System.Windows.Forms.Control Then 'Only controls have pane references
                If MainForm.GraphicsControl.GetPaneByIndex(iIndex).Controls.Contains(plugin.Instance) Then
                    Return plugin
                End If
            End If

        Next

        ' Not found
        Return Nothing

    End Function

    Public Function GetPanelPlugins() As ArrayList
        Dim list As New ArrayList
        For Each plugin As cPlugin In listPlugins
            If GetType(IPanel).IsAssignableFrom(plugin.Instance.GetType) Then list.Add(plugin)
        Next
        Return list
    End Function

    Public Function GetPluginByInstance(ByVal instance As Object) As cPlugin
        For Each plugin As cPlugin In listPlugins
            If instance.Equals(plugin.Instance) Then
                Return plugin
            End If
        Next
        Return Nothing
    End Function

    Public Function GetPluginByName(ByVal name As String) As cPlugin
        For Each plugin As cPlugin In listPlugins
            If name.Equals(plugin.Name) Then
                Return plugin
            End If
        Next
        Return Nothing
    End Function

    Public Function GetPluginType(ByVal name As String) As Type
        For Each t As Type In listTypes
            ' Matches either the simple name or the namespace-qualified name, case-sensitively,
            ' returning the first match in load order.
            If name.Equals(t.Name) Or name.Equals(t.Namespace & "." & t.Name) Then
                Return t
            End If
        Next
        Return Nothing
    End Function

    Public Sub PluginPaneMenu_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim control As ToolStripMenuItem = sender
        LoadPluginPaneIntoSelectedPane(control.Text)
    End Sub

    Public Sub LoadPluginPaneIntoSelectedPane(ByVal pluginType As String)
        Dim t As System.Type = GetPluginType(pluginType)
        ' The target pane is read before any unbinding, so binding still goes to the pane that was
        ' selected when the call began.
        Dim index As Integer = MainForm.GraphicsControl.GetSelectedPaneIndex()
        'Unload other instances of singleton plugins
        If GetType(ISingletonPane).IsAssignableFrom(t) Then
            ' Panes are numbered 1 to 4 here; only the first pane already showing this plugin type
            ' is unbound before the selected pane is bound.
            For i As Integer = 1 To 4
                If MainForm.GraphicsControl.GetPaneDataType(i) = TYPE_PLUGIN Then
                    If MainForm.GraphicsControl.GetPaneDataTypeExtension(i) = pluginType Then
                        MainForm.GraphicsControl.UnbindPaneByIndex(i)
                        Exit For
                    End If
                End If
            Next
        End If
        MainForm.GraphicsControl.BindPane(index, TYPE_PLUGIN, pluginType, "")
    End Sub

    'Generates unique names for each plugin
#Region "Unique Name Generation"

    Private Function IsUnique(ByVal strName As String) As Boolean
        For Each plugin As cPlugin In listPlugins
            ' Under Option Compare Text this check ignores case, while GetPluginByName uses Equals
            ' and is case-sensitive.
            If strName = plugin.Name Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function GenerateUniqueName(ByVal o As Object) As String
        Dim i As Integer = 1
        Dim strName As String = o.GetType().Name
        Dim strRtrn As String = strName
        ' Example: if "ChartPane" is taken, the next instance becomes "ChartPane1"; if that is
        ' taken as well, "ChartPane2", and so on.
        Do Until IsUnique(strRtrn)
            strRtrn = strName & i
            i += 1
        Loop
        Return strRtrn
    End Function

#End Region

    Private Sub MyError(ByVal strMessage As String)
        MessageBox.Show(strMessage, "ContosoFS Plugin Manager")
    End Sub

    'Method to determine if a plugin is enabled for live monitoring
    Public Function GetPluginEnabledForLive(ByVal pluginName As String) As Boolean

        ' A name that was never set returns Nothing, which reads as disabled; hashtable keys are
        ' case-sensitive, unlike the = comparisons in this file.
        Dim rtrn As Object = pluginEnabledForLive.Item(pluginName)
        If rtrn Is Nothing Then Return False
        Return CBool(rtrn)

    End Function

    'Method to determine if a plugin is enabled for post-analysis monitoring
    Public Function GetPluginEnabledForPost(ByVal pluginName As String) As Boolean

        Dim rtrn As Object = pluginEnabledForPost.Item(pluginName)
        If rtrn Is Nothing Then Return False
        Return CBool(rtrn)

    End Function

    'Method to disable or reenable a plugin for live monitoring
    Public Sub SetPluginEnabledForLive(ByVal pluginName As String, ByVal enabled As Boolean)

        ' Setting adds the key if it is missing or overwrites it, so the last call for a name
        ' wins.
        pluginEnabledForLive.Item(pluginName) = enabled

    End Sub

    'Method to disable or reenable a plugin for post-analysis
    Public Sub SetPluginEnabledForPost(ByVal pluginName As String, ByVal enabled As Boolean)

        pluginEnabledForPost.Item(pluginName) = enabled

    End Sub

End Class
